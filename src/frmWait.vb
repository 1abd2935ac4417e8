''' <summary>
''' Declares this form class with no members or behavior of its own here.
''' </summary>
Public Class frmWait

End Class
