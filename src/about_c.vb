''' <summary>
''' Builds its designer components, then stores the given Form1; FormSelected and the RichTextBox1
''' TextChanged handler have empty bodies.
''' </summary>
Public Class about_c
    Dim _form1 As Form1
    Sub New(form1 As Form1)
        InitializeComponent()
        _form1 = form1
    End Sub

    Public Sub FormSelected()

    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

    End Sub
End Class
