Imports System.IO
Imports System.Xml.Serialization

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' Reads and writes the queue's operations and the strategies as XML files. One file is read or
    ''' written at a time, so that the queue processor's writes are never read half done.
    ''' </summary>
    Friend Module XmlStorage

        Private ReadOnly StorageLock As New Object

        Public Function Load(Of T)(ByVal FileName As String) As T
            SyncLock StorageLock
                Using Reader As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                    Return DirectCast(New XmlSerializer(GetType(T)).Deserialize(Reader), T)
                End Using
            End SyncLock
        End Function

        Public Sub Save(Of T)(ByVal Value As T, ByVal FileName As String)
            SyncLock StorageLock
                Directory.CreateDirectory(Path.GetDirectoryName(FileName))
                Using Writer As New FileStream(FileName, FileMode.Create)
                    Call New XmlSerializer(GetType(T)).Serialize(Writer, Value)
                End Using
            End SyncLock
        End Sub

    End Module

End Namespace
