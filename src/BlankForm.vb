''' <summary>
''' Declares a form class with no members or event handlers of its own.
''' </summary>
Public Class BlankForm

End Class
