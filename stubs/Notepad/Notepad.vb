' Stand-in for Windows Notepad, the host program that the Monitor tab's Activity button starts as
' notepad.exe: it shows the text file it is given, read-only. The README's start command puts its
' folder on the PATH.
Module Notepad

    Sub Main(ByVal Arguments As String())
        Dim Viewer As New Form With {.Text = Arguments(0) & " - Notepad", .Width = 800, .Height = 500}
        Viewer.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, _
                                              .Dock = DockStyle.Fill, .Text = IO.File.ReadAllText(Arguments(0))})
        Application.Run(Viewer)
    End Sub

End Module
