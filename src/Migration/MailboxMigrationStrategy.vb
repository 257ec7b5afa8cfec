Imports System.IO

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' The migration strategy of one postoffice, or of the whole server where Postoffice is
    ''' ServerScopePostoffice. Each is kept as a file under the product's Config\Migrate folder.
    ''' </summary>
    Public Class MailboxMigrationStrategy

        Public Const ServerScopePostoffice As String = "$any"

        Public Property Postoffice As String
        Public Property Enabled As Boolean = True
        ''' <summary>
        ''' The display name of the migration wizard source that made this strategy.
        ''' </summary>
        Public Property SourceDescription As String
        Public Property MigrationStrategy As MigrationStrategy

        Public Event Serialised(ByVal Strategy As MailboxMigrationStrategy)

        Public ReadOnly Property Scope() As MigrationScope
            Get
                If String.IsNullOrEmpty(Me.Postoffice) Then Return MigrationScope.None
                Return If(Me.Postoffice = ServerScopePostoffice, MigrationScope.Server, MigrationScope.Postoffice)
            End Get
        End Property

        Public ReadOnly Property SerialisationFile() As FileInfo
            Get
                Return New FileInfo(Path.Combine(MigrationConfiguration.MigrateDirectory, "Strategies", Me.Postoffice & ".xml"))
            End Get
        End Property

        Public Sub Serialise()
            XmlStorage.Save(Me, Me.SerialisationFile.FullName)
            RaiseEvent Serialised(Me)
        End Sub

    End Class

End Namespace
