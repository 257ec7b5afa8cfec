Imports System.IO
Imports System.Xml.Serialization

Namespace Global.CylaTia.Migration

    ''' <summary>
    ''' Reads and writes the queue's operations and the strategies as XML files.
    ''' </summary>
    Friend Module XmlStorage

        Public Function Load(Of T)(ByVal FileName As String) As T
            Using Reader As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
                Return DirectCast(New XmlSerializer(GetType(T)).Deserialize(Reader), T)
            End Using
        End Function

        ''' <summary>
        ''' The file is written beside its place and then moved there, so that the queue processor's
        ''' writes are never read half done.
        ''' </summary>
        Public Sub Save(Of T)(ByVal Value As T, ByVal FileName As String)
            Directory.CreateDirectory(Path.GetDirectoryName(FileName))
            Dim TemporaryFileName As String = FileName & ".tmp"
            Using Writer As New FileStream(TemporaryFileName, FileMode.Create)
                Call New XmlSerializer(GetType(T)).Serialize(Writer, Value)
            End Using
            If File.Exists(FileName) Then
                File.Replace(TemporaryFileName, FileName, Nothing)
            Else
                File.Move(TemporaryFileName, FileName)
            End If
        End Sub

    End Module

End Namespace
