Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' Queues the mailboxes of a migration model.
    ''' </summary>
    Public Class ApplyMigrationModelWorker

        Private ReadOnly _MigrationModel As Model.MigrationModel
        Private ReadOnly _Queue As MigrationQueue

        Public Sub New(ByVal MigrationModel As Model.MigrationModel, ByVal Queue As MigrationQueue)
            Me._MigrationModel = MigrationModel
            Me._Queue = Queue
        End Sub

        ''' <summary>
        ''' Each mailbox gets the name of the strategy that covers it, where one does.
        ''' </summary>
        Public Sub ApplyMigrationModel()
            ' Postoffices and mailboxes are walked in list order, and each operation's Id is
            ' stamped when it is created here, so the stored queue follows this order.
            For Each Postoffice As Model.Postoffice In Me._MigrationModel.Postoffices
                For Each Mailbox As Model.Mailbox In Postoffice.Mailboxes
                    ' The strategy is looked up here only to record its name for display.
                    ' MigrationStrategyWorker looks it up again when it migrates, and CopyMessages
                    ' overwrites StrategyName then. Where no strategy covers the postoffice,
                    ' StrategyName stays Nothing and the operation is still queued.
                    Dim Strategy As MailboxMigrationStrategy = MigrationConfiguration.Instance.GetMailboxMigrationStrategy(Postoffice.Name, Mailbox.Name)
                    ' Each call saves the operation's file before the next mailbox, so the queue
                    ' processor can take it at once.
                    Me._Queue.QueueMailboxForMigration(New MailboxMigrationOperation With { _
                        .Postoffice = Postoffice.Name, _
                        .Mailbox = Mailbox.Name, _
                        .Username = Mailbox.Username, _
                        .Password = Mailbox.Password, _
                        .StrategyName = If(Strategy Is Nothing, Nothing, Strategy.MigrationStrategy.Name)})
                Next
            Next
        End Sub

    End Class

End Namespace
