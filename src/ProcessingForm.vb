''' <summary>
''' Declares the class without adding any fields, methods or behavior here.
''' </summary>
Public Class ProcessingForm

End Class
