Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Global.CylaTia.Migration

    Public Enum MigrationStatus As Integer
        <Description("Queued")> Queued = 0
        ''' <summary>
        ''' Another name for Queued: a queued operation not yet started. Files keep it as Queued.
        ''' </summary>
        <Description("Queued"), XmlIgnore()> Ready = Queued
        <Description("In Progress")> InProgress = 1
        <Description("Complete")> Complete = 2
    End Enum

    Public Enum MigrationScope As Integer
        None = 0
        Server = 1
        Postoffice = 2
    End Enum

End Namespace
