''' <summary>
''' Declares the public TestForm class, which defines no members here.
''' </summary>
Public Class TestForm

End Class
