Imports System.IO

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' The migration strategies, loaded from their files at first use.
    ''' </summary>
    Public Class MigrationConfiguration

        Private Shared ReadOnly _Instance As New Lazy(Of MigrationConfiguration)(AddressOf Load)

        Public Shared ReadOnly Property Instance() As MigrationConfiguration
            Get
                Return _Instance.Value
            End Get
        End Property

        ''' <summary>
        ''' Read once, since the queue processor's thread asks for it at every step.
        ''' </summary>
        Private Shared ReadOnly _ProductDirectory As New Lazy(Of String)( _
            Function() CStr(CylaTiaRegistry.GetValue("", "Install Path", AppDomain.CurrentDomain.BaseDirectory)))

        ''' <summary>
        ''' The product's folder: the registry value "Install Path" under the product's key, else the
        ''' program's own folder.
        ''' </summary>
        Public Shared ReadOnly Property ProductDirectory() As String
            Get
                Return _ProductDirectory.Value
            End Get
        End Property

        ''' <summary>
        ''' The product's Config\Migrate folder, which holds the queue, the strategies and the
        ''' mailboxes' migration log files.
        ''' </summary>
        Public Shared ReadOnly Property MigrateDirectory() As String
            Get
                Return Path.Combine(ProductDirectory, "Config", "Migrate")
            End Get
        End Property

        Public ReadOnly Property MigrationStrategies As New List(Of MailboxMigrationStrategy)

        Public Event StrategyAdded(ByVal Configuration As MigrationConfiguration, ByVal Strategy As MailboxMigrationStrategy)

        Private Shared Function Load() As MigrationConfiguration
            Dim Configuration As New MigrationConfiguration
            Dim StrategiesDirectory As String = Path.Combine(MigrateDirectory, "Strategies")
            If Directory.Exists(StrategiesDirectory) Then
                For Each FileName As String In Directory.GetFiles(StrategiesDirectory, "*.xml")
                    Configuration.MigrationStrategies.Add(XmlStorage.Load(Of MailboxMigrationStrategy)(FileName))
                Next
            End If
            Return Configuration
        End Function

        ''' <summary>
        ''' The strategy of the mailbox's postoffice, else the server-wide one, else Nothing.
        ''' </summary>
        Public Function GetMailboxMigrationStrategy(ByVal Postoffice As String, ByVal Mailbox As String) As MailboxMigrationStrategy
            Return If(Me.MigrationStrategies.FirstOrDefault(Function(Strategy) Strategy.Postoffice = Postoffice), _
                      Me.MigrationStrategies.FirstOrDefault(Function(Strategy) Strategy.Scope = MigrationScope.Server))
        End Function

        ''' <summary>
        ''' The strategy is saved by its caller, which lists it through its Serialised event.
        ''' </summary>
        Public Sub AddMigrationStrategy(ByVal Strategy As MailboxMigrationStrategy)
            Me.MigrationStrategies.Add(Strategy)
            RaiseEvent StrategyAdded(Me, Strategy)
        End Sub

        Public Sub RemoveMigrationStrategy(ByVal Strategy As MailboxMigrationStrategy)
            Me.MigrationStrategies.Remove(Strategy)
            Strategy.SerialisationFile.Delete()
        End Sub

    End Class

End Namespace
