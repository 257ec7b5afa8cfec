''' <summary>
''' A source of migration wizards. Each concrete type in ExtensionsDirectory is listed on the Migrate
''' tab by its DisplayNameAttribute, else its type name.
''' </summary>
Public MustInherit Class MigrationWizardSource

    ''' <summary>
    ''' The program's own folder.
    ''' </summary>
    Public Shared ReadOnly Property ExtensionsDirectory() As String
        Get
            Return IO.Path.GetDirectoryName(GetType(MigrationWizardSource).Assembly.Location)
        End Get
    End Property

    ''' <summary>
    ''' The type's DisplayNameAttribute, else its type name.
    ''' </summary>
    Public Shared Function GetDisplayName(ByVal SourceType As Type) As String
        Dim DisplayNameAttrib As System.ComponentModel.DisplayNameAttribute = _
            SourceType.GetCustomAttributes(GetType(System.ComponentModel.DisplayNameAttribute), False).FirstOrDefault()
        Return If(DisplayNameAttrib Is Nothing, SourceType.Name, DisplayNameAttrib.DisplayName)
    End Function

    ''' <summary>
    ''' The page that the wizard shows. OK validates and applies it; it queues mailboxes only where
    ''' Queue is not Nothing.
    ''' </summary>
    Public MustOverride Function CreatePage(ByVal Queue As MigrationQueue) As Control

End Class
