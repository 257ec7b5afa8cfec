Namespace Global.CylaTia.Forms

    ''' <summary>
    ''' A control that checks its input before it is applied.
    ''' </summary>
    Public Interface IValidatable

        ''' <summary>
        ''' Returns False and sets ErrorMessage to the text shown to the user when the input is not
        ''' valid.
        ''' </summary>
        Function Validate(ByRef ErrorMessage As String) As Boolean

    End Interface

End Namespace
