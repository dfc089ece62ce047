Imports System.IO

''' <summary>
''' Checks what the program does as Main first shows: saved folders placed in the source or
''' destination list, the status line and tooltips, the help button, and the terms-of-use prompt on
''' a first start. Each test resets with TestProgram.Start; Accepted False leaves out the registry
''' values that mark the terms accepted, so the prompt appears. Answers are queued before Main.Show,
''' because start-up shows its dialogs at once and the answering timer takes them in turn.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsSavedFoldersInTheirListsWithStatusLineAndTooltips()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Destination As String = TestProgram.NewFolder("Store")
                Dim Waiting As String = TestProgram.FolderWithFile("Games")
                ' The status line follows the last folder in the list that is moved or waiting.
                TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & Destination},
                                     "4;Music;" & Waiting & ";" & Destination & ";Moved to destination;True",
                                     "3;Games;" & Waiting & ";" & Destination & ";Pending;False")
                Main.Show()

                ' Pending folder 3, last in the list, sets the status line.
                Assert.Equal(Constants.GetText(1, 0), Main.lbStatus.Text)
                ' Rows are named FolderPanel plus the ID, and only the pending folder sits in the
                ' source list.
                Assert.NotNull(Main.PanelFolderListSource.Controls("FolderPanel3"))
                Assert.NotNull(Main.PanelFolderListDestination.Controls("FolderPanel4"))
                Assert.Equal(1, Main.PanelFolderListSource.Controls.Count)
                Assert.Equal(Constants.GetText(13, 0), Main.ToolTip1.GetToolTip(Main.btnMove))
                Assert.Equal(Constants.GetText(21, 0), Main.ToolStripMoveBackKeep.ToolTipText)
                ' With the terms accepted, no message box shows at start.
                Assert.Empty(TestProgram.Shown)
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpHandsItsAddressToTheShellAndTheProgramGoesOn()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                TestProgram.SaveData({"<UpdateCheck>False"})
                Main.Show()
                Main.btnHelp.PerformClick()
                ' Main still visible means the shell hand-over threw nothing out of the click
                ' handler.
                Assert.True(Main.Visible)
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TermsOfUseShowOnFirstStartAndAcceptingIsRemembered()
        TestProgram.Run(
            Sub()
                TestProgram.Start(Accepted:=False)
                ' OK answers the first message, then "btnSave" is found by name on the terms
                ' dialog and clicked.
                TestProgram.Answers.Enqueue("OK")
                TestProgram.Answers.Enqueue("btnSave")
                Main.Show()
                Assert.True(Main.Visible)
                Main.Close()
                ' Accepting writes settings.ini into the data folder.
                Assert.True(File.Exists(Data.DataPath & "/settings.ini"))

                ' A fresh empty queue means any message now gets OK by default and is still
                ' counted in Shown.
                TestProgram.Answers = New Concurrent.ConcurrentQueue(Of String)
                Main.Show()
                Assert.True(Main.Visible)
                ' Shown is not cleared between the two shows, so this holds the messages of both.
                Assert.Equal({Constants.GetText(30, 0), Constants.GetText(30, 0)}, TestProgram.Shown)
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DecliningTheTermsClosesWithoutDataFilesAndAsksAgainNextTime()
        TestProgram.Run(
            Sub()
                TestProgram.Start(Accepted:=False)
                TestProgram.Answers.Enqueue("OK")
                ' btnCancel declines the terms, and the last OK answers the message that follows.
                TestProgram.Answers.Enqueue("btnCancel")
                TestProgram.Answers.Enqueue("OK")
                Main.Show()
                ' Declining closes Main before it stays on screen, writing no settings.ini.
                Assert.False(Main.Visible)
                Assert.False(File.Exists(Data.DataPath & "/settings.ini"))
                Assert.Equal(Constants.GetText(32, 0), TestProgram.Shown.Last())

                ' Without a new Start the data folder stays empty, so the terms are asked again.
                TestProgram.Answers.Enqueue("OK")
                TestProgram.Answers.Enqueue("btnCancel")
                TestProgram.Answers.Enqueue("OK")
                Main.Show()
                Assert.Equal(Constants.GetText(32, 0), TestProgram.Shown.Last())
                ' Four messages are two for each show.
                Assert.Equal(4, TestProgram.Shown.Count)
            End Sub)
    End Sub
End Class
