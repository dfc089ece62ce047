''' <summary>
''' The program's own texts: status line, tooltips and messages, looked up by number. The second
''' index is the language; 0 is English, the only one there is.
''' </summary>
Module Constants
    ''' <summary>
    ''' Rows 0 to 80 are text numbers and the one column is the language; numbers never set, such as
    ''' 3 to 9 or 25 to 29, stay Nothing.
    ''' </summary>
    Private Texts(80, 0) As String

    ''' <summary>
    ''' Must run before any GetText call, because until then every entry is Nothing.
    ''' </summary>
    Public Sub LoadText()
        Texts(0, 0) = "Add a folder or a program to get started."
        Texts(1, 0) = "You have folders waiting to be moved."
        Texts(2, 0) = "Your folders are moved."
        Texts(10, 0) = "Add a folder or an installed program"
        Texts(11, 0) = "Remove the selected folders from the list"
        Texts(12, 0) = "Change the destination of the selected folders"
        Texts(13, 0) = "Move the selected folders to their destination"
        Texts(14, 0) = "Move the selected folders back to their source"
        Texts(15, 0) = "Help"
        Texts(16, 0) = "Settings"
        Texts(17, 0) = "Exit"
        Texts(18, 0) = "Move the folders and delete them in the source"
        Texts(19, 0) = "Move the folders, but keep a copy in the source"
        Texts(20, 0) = "Move the folders back and delete them in the destination"
        Texts(21, 0) = "Move the folders back, but keep a copy in the destination"
        Texts(22, 0) = "View"
        Texts(23, 0) = "Sort"
        Texts(24, 0) = "Select all"
        ' Tested by AddTests: clicking Add with no destination folder shows this text and leaves
        ' the Add dialog closed.
        Texts(30, 0) = "There is no destination folder yet. Add one in Settings before you add folders."
        Texts(31, 0) = "No destination folder"
        Texts(32, 0) = "You have to accept the Terms of Use to use SymMover. The program will now close."
        Texts(80, 0) = "A normal move deletes the old folder and leaves a junction in its place. " &
                       "Keep in source (or destination) renames the old folder to NAME_SymMover instead. Choose each time asks with a menu."
    End Sub

    ''' <summary>
    ''' Reads the table as it is: a number above 80 or any language but 0 throws
    ''' IndexOutOfRangeException, and an unset number returns Nothing.
    ''' </summary>
    Public Function GetText(Number As Integer, Language As Integer) As String
        Return Texts(Number, Language)
    End Function
End Module
