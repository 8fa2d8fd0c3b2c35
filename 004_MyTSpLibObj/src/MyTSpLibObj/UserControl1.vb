' Declares the UserControl1 class, which adds no members in this code.
Namespace MyTSpLibObj
Public Class UserControl1
End Class
End Namespace
