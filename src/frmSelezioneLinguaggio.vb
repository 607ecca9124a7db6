''' <summary>
''' Modal choice among the languages the program has, with the current one selected. On OK, cult
''' holds the chosen language code.
''' </summary>
Public Class frmSelezioneLinguaggio
    Inherits Form

    ''' <summary>
    ''' Set by the constructor and replaced in FormClosing only when the dialog closes with OK, so
    ''' Cancel or the close box leaves the code that was passed in.
    ''' </summary>
    Public cult As String

    ''' <summary>
    ''' Parallel to the list box items: the code at index i belongs to item i, so both arrays must
    ''' change together.
    ''' </summary>
    Private ReadOnly codici() As String = {"en", "it"}
    Private ReadOnly lstLingue As New ListBox With {.Dock = DockStyle.Fill}

    Public Sub New(ByVal cult As String)
        Me.cult = cult
        lstLingue.Items.AddRange(New Object() {"English", "Italiano"})
        ' An unknown code makes IndexOf return -1, and Math.Max turns that into 0, so English is
        ' selected.
        lstLingue.SelectedIndex = Math.Max(0, Array.IndexOf(codici, cult))
        Dim pnlPulsanti As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        CancelButton = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        AcceptButton = New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        pnlPulsanti.Controls.Add(CancelButton)
        pnlPulsanti.Controls.Add(AcceptButton)
        Controls.Add(lstLingue)
        Controls.Add(pnlPulsanti)
        Text = "Language"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Size = New Size(260, 180)
    End Sub

    Private Sub frmSelezioneLinguaggio_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Maps the selected row back to its code through the same index used to fill the list.
        If DialogResult = DialogResult.OK Then cult = codici(lstLingue.SelectedIndex)
    End Sub

End Class
