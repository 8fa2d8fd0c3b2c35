''' <summary>
''' Declares no members, fields or behavior in this part of the class.
''' </summary>
Public Class UserControl1

End Class
