''' <summary>
''' A window that shows one text, read-only and scrollable, in its ContentBox.
''' </summary>
Public Class TextViewerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContentBox As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}

    Public Sub New()
        ClientSize = New Size(480, 400)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(ContentBox)
    End Sub
End Class
