' Stand-in for the ARPDev library's EnumExtensions, which is not to be had: only the member that the
' Migration Centre calls.
Imports System.ComponentModel

Namespace Global.ARPDev

    Public Module EnumExtensions

        ''' <summary>
        ''' The text of the value's DescriptionAttribute, else the value's name.
        ''' </summary>
        Public Function GetDescription(ByVal Value As [Enum]) As String
            Dim Description As DescriptionAttribute = Value.GetType().GetField(Value.ToString()) _
                .GetCustomAttributes(GetType(DescriptionAttribute), False).FirstOrDefault()
            Return If(Description Is Nothing, Value.ToString(), Description.Description)
        End Function

    End Module

End Namespace
