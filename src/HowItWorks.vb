''' <summary>
''' Declares the HowItWorks class, which adds no members or behaviour of its own.
''' </summary>
Public Class HowItWorks
End Class
