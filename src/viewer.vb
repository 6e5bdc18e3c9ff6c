''' <summary>
''' Declares the viewer window class, whose instance the tests find among open forms.
''' </summary>
Public Class viewer

End Class
