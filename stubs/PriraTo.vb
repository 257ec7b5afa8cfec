' Stand-in for the PriraTo library's TypeExtensions, which is not to be had: only the member that
' the Migration Centre calls.
Imports System.IO
Imports System.Reflection

Namespace Global.PriraTo

    Public Module TypeExtensions

        ''' <summary>
        ''' Loads the assemblies (.dll and .exe) in Directory and returns their concrete types that
        ''' derive from or implement Template. Files that are no .NET assembly are passed over.
        ''' </summary>
        Public Function FindImplementingTypes(ByVal Template As Type, ByVal Directory As String, ByVal SearchSubdirectories As Boolean) As List(Of Type)
            Dim Found As New List(Of Type)
            Dim Files As IEnumerable(Of String) = IO.Directory.GetFiles(Directory, "*", If(SearchSubdirectories, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)) _
                .Where(Function(FileName) {".dll", ".exe"}.Contains(Path.GetExtension(FileName).ToLowerInvariant()))
            For Each FileName As String In Files
                Dim Types As Type()
                Try
                    Types = Assembly.LoadFrom(FileName).GetTypes()
                Catch Ex As ReflectionTypeLoadException
                    Types = Ex.Types
                Catch Ex As BadImageFormatException
                    Continue For
                End Try
                Found.AddRange(Types.Where(Function(Candidate) Candidate IsNot Nothing AndAlso Not Candidate.IsAbstract AndAlso Not Candidate.IsInterface AndAlso Template.IsAssignableFrom(Candidate)))
            Next
            Return Found
        End Function

    End Module

End Namespace
