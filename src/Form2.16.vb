Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Sub shuru()
    End Sub
End Class
