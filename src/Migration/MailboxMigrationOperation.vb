Imports System.Xml.Serialization

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' One mailbox's migration: what its queueing was given and what processing writes. The queue
    ''' keeps each operation as a file.
    ''' </summary>
    Public Class MailboxMigrationOperation

        ''' <summary>
        ''' Starts with the time of queueing, so that operations sort in the order they were queued.
        ''' </summary>
        Public Property Id As String = DateTime.UtcNow.ToString("yyyyMMddHHmmssfffffff") & "-" & Guid.NewGuid().ToString("N")
        Public Property Postoffice As String
        Public Property Mailbox As String
        ''' <summary>
        ''' The remote username; where it is empty the mailbox logs in as mailbox@postoffice.
        ''' </summary>
        Public Property Username As String
        Public Property Password As String
        Public Property Status As MigrationStatus = MigrationStatus.Queued
        ''' <summary>
        ''' The share of the mailbox's messages copied so far, from 0 to 1.
        ''' </summary>
        Public Property Progress As Double
        Public Property FailureMessage As String
        Public Property StrategyName As String
        Public Property OperationMigrationStrategy As MigrationStrategy

        <XmlIgnore()> _
        Public ReadOnly Property HasFailure() As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.FailureMessage)
            End Get
        End Property

    End Class

End Namespace
