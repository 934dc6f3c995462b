' Stand-in for notepad.exe, the Windows host program that "open log file" starts: it shows the
' text file named on its command line, read while the program still writes it.
Imports System.IO

Module Notepad
    Sub Main(args As String())
        Dim text As String
        Using reader As New StreamReader(New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            text = reader.ReadToEnd()
        End Using
        Dim window As New Form With {.Text = Path.GetFileName(args(0)) & " - notepad", .Width = 700, .Height = 500}
        window.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = text})
        Application.Run(window)
    End Sub
End Module
