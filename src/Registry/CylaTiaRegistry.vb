Imports Microsoft.Win32

Namespace Global.CylaTia

    ''' <summary>
    ''' Values under the product's key, HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia. Keys are given
    ''' relative to it, such as "Providers\Authentication"; an empty key is the product's key itself.
    ''' </summary>
    Public NotInheritable Class CylaTiaRegistry

        Public Const ProductKey As String = "SOFTWARE\CylaTia\CylaTia"

        Private Sub New()
        End Sub

        Private Shared Function KeyPath(ByVal Key As String) As String
            Return If(String.IsNullOrEmpty(Key), ProductKey, ProductKey & "\" & Key)
        End Function

        ''' <summary>
        ''' Default is returned where the key or the value is absent.
        ''' </summary>
        Public Shared Function GetValue(ByVal Key As String, ByVal Name As String, ByVal DefaultValue As Object) As Object
            Using RegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath(Key))
                If RegistryKey Is Nothing Then Return DefaultValue
                Return RegistryKey.GetValue(Name, DefaultValue)
            End Using
        End Function

        Public Shared Function GetBooleanValue(ByVal Key As String, ByVal Name As String, ByVal DefaultValue As Boolean) As Boolean
            Return CBool(GetValue(Key, Name, DefaultValue))
        End Function

        ''' <summary>
        ''' The key is created where it is absent.
        ''' </summary>
        Public Shared Sub SetValue(ByVal Key As String, ByVal Name As String, ByVal Value As Object)
            Using RegistryKey As RegistryKey = Registry.LocalMachine.CreateSubKey(KeyPath(Key))
                RegistryKey.SetValue(Name, Value)
            End Using
        End Sub

    End Class

End Namespace
