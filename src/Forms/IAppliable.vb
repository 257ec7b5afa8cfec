Namespace Global.CylaTia.Forms

    ''' <summary>
    ''' A control whose changes are kept until Apply stores them.
    ''' </summary>
    Public Interface IAppliable

        Sub Apply()

        ''' <summary>
        ''' True while there is something for Apply to store.
        ''' </summary>
        ReadOnly Property CanApply() As Boolean

        Event CanApplyChanged()

    End Interface

End Namespace
