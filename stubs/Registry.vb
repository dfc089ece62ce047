' Stand-in for My.Computer.Registry under Mono, built into the program. On Windows GetValue
' answers Nothing when the key itself is missing; Mono's registry answers the default value
' instead, which would hide a first start. This GetValue answers Nothing for a missing key and
' otherwise, like SetValue, hands on to Mono's registry.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Registry As RegistryStandIn
            Get
                Return New RegistryStandIn
            End Get
        End Property
    End Class

    Friend Class RegistryStandIn
        Public Function GetValue(keyName As String, valueName As String, defaultValue As Object) As Object
            Dim Hive As String = keyName.Substring(0, keyName.IndexOf("\"))
            Dim Root As Microsoft.Win32.RegistryKey = If(Hive = "HKEY_LOCAL_MACHINE", Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser)
            Dim Key As Microsoft.Win32.RegistryKey = Root.OpenSubKey(keyName.Substring(Hive.Length + 1).TrimEnd("\"))
            If Key Is Nothing Then Return Nothing
            Key.Close()
            Return Microsoft.Win32.Registry.GetValue(keyName, valueName, defaultValue)
        End Function

        Public Sub SetValue(keyName As String, valueName As String, value As Object)
            Microsoft.Win32.Registry.SetValue(keyName, valueName, value)
        End Sub
    End Class
End Namespace
