''' <summary>
''' Declares a class whose single public method does nothing when called.
''' </summary>
Public Class Peripherals_c

    Public Sub formselected()

    End Sub
End Class
