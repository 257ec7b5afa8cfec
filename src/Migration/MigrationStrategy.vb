Imports System.Xml.Serialization

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' Where and how the mailboxes of a scope are migrated from.
    ''' </summary>
    <XmlInclude(GetType(RemoteServerMigrationStrategy))> _
    Public MustInherit Class MigrationStrategy

        Public MustOverride ReadOnly Property Name() As String

    End Class

    ''' <summary>
    ''' Migrates mailboxes from a remote POP3 server.
    ''' </summary>
    Public Class RemoteServerMigrationStrategy
        Inherits MigrationStrategy

        Public Property Server As String
        Public Property Port As Integer = 110
        ''' <summary>
        ''' Copied messages are remembered in the mailbox's migration log file, so a stopped
        ''' migration resumes without copying any message twice.
        ''' </summary>
        Public Property Incremental As Boolean

        Public Overrides ReadOnly Property Name() As String
            Get
                Return String.Format("POP3 server {0}:{1}", Me.Server, Me.Port)
            End Get
        End Property

    End Class

End Namespace
