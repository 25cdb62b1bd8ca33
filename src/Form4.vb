Public Class Form4
    Inherits System.Windows.Forms.Form
    Friend WithEvents LTit As New Label
End Class
