''' <summary>
''' Modal message centred on the owner's bounds. Type 1 shows the message with OK; type 2 asks,
''' with OK and Cancel. ShowDialog returns OK only for OK.
''' </summary>
Public Class frmVisualizzaMessaggio
    Inherits Form

    Public Sub New(ByVal tipo As Integer, ByVal message As String, ByVal ownerLocation As Point, ByVal ownerSize As Size)
        Dim txtMessaggio As New TextBox With {.Text = message, .Multiline = True, .ReadOnly = True, .BorderStyle = BorderStyle.None, .ScrollBars = ScrollBars.Vertical, .TabStop = False, .Dock = DockStyle.Fill}
        Dim pnlPulsanti As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        ' Any tipo other than 2 shows only OK.
        If tipo = 2 Then
            CancelButton = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            pnlPulsanti.Controls.Add(CancelButton)
        End If
        ' With right-to-left flow the first control added sits at the right edge, so Cancel is
        ' rightmost and OK is to its left.
        AcceptButton = New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        pnlPulsanti.Controls.Add(AcceptButton)
        Controls.Add(txtMessaggio)
        Controls.Add(pnlPulsanti)
        Text = Application.ProductName
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ' Manual placement keeps the Location computed below instead of a default position.
        StartPosition = FormStartPosition.Manual
        Size = New Size(420, 200)
        ' Size is set first so Width and Height are final here. Example: owner at 100,50 sized
        ' 800x600 gives X = 100 + (800-420)\2 = 290 and Y = 50 + (600-200)\2 = 250.
        Location = New Point(ownerLocation.X + (ownerSize.Width - Width) \ 2, ownerLocation.Y + (ownerSize.Height - Height) \ 2)
    End Sub

End Class
