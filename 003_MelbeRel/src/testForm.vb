''' <summary>
''' Declares the testForm class with no members or behavior of its own.
''' </summary>
Public Class testForm

End Class
