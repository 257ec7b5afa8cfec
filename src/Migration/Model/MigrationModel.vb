Namespace Global.CylaTia.Migration.Model

    ''' <summary>
    ''' Mailboxes to queue for migration, by postoffice.
    ''' </summary>
    Public Class MigrationModel

        ''' <summary>
        ''' The order of this list, and of each postoffice's mailboxes, is the order in which
        ''' ApplyMigrationModelWorker queues them.
        ''' </summary>
        Public ReadOnly Property Postoffices As New List(Of Postoffice)

        ''' <summary>
        ''' Names are not checked for duplicates. Adding the same name twice gives two postoffices,
        ''' and both sets of mailboxes are queued.
        ''' </summary>
        Public Function AddPostoffice(ByVal Name As String) As Postoffice
            Dim NewPostoffice As New Postoffice With {.Name = Name}
            Me.Postoffices.Add(NewPostoffice)
            Return NewPostoffice
        End Function

    End Class

    Public Class Postoffice

        Public Property Name As String
        Public ReadOnly Property Mailboxes As New List(Of Mailbox)

        ''' <summary>
        ''' Username stays Nothing, so the migration logs in as mailbox@postoffice. A repeated name
        ''' is added again and becomes a second queued operation.
        ''' </summary>
        Public Sub AddMailbox(ByVal Name As String, ByVal Password As String)
            Me.Mailboxes.Add(New Mailbox With {.Name = Name, .Password = Password})
        End Sub

    End Class

    Public Class Mailbox

        Public Property Name As String
        Public Property Password As String
        ''' <summary>
        ''' The remote username, where it is not mailbox@postoffice.
        ''' </summary>
        Public Property Username As String

    End Class

End Namespace
