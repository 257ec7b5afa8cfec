Imports Microsoft.Win32

Namespace Global.CylaTia.Administration

    Public NotInheritable Class RegistryAccess

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Reads a value under HKEY_LOCAL_MACHINE of the named machine, or of this machine when
        ''' MachineName is empty. Default is returned where the key or the value is absent.
        ''' </summary>
        Public Shared Function GetRegistryLong(ByVal KeyPath As String, ByVal Name As String, ByVal DefaultValue As Long, ByVal MachineName As String) As Long
            Dim Hive As RegistryKey = If(String.IsNullOrEmpty(MachineName), Registry.LocalMachine, RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, MachineName))
            Using Key As RegistryKey = Hive.OpenSubKey(KeyPath)
                If Key Is Nothing Then Return DefaultValue
                Return CLng(Key.GetValue(Name, DefaultValue))
            End Using
        End Function

    End Class

End Namespace
