''' <summary>
''' A RichTextBox whose background shows the panel behind it.
''' </summary>
Public Class TransparentRichTextBox
    Inherits RichTextBox

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H20 'WS_EX_TRANSPARENT
            Return cp
        End Get
    End Property
End Class
