Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private isFirstPostBack As Boolean = False
    Dim JX2Str As String = ""
    Dim ShowJXGLbool As Boolean = False

    Dim SoundPlayer As New System.Media.SoundPlayer

    Private bFormDragging As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, never from the finalizer
            ' path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
End Class
