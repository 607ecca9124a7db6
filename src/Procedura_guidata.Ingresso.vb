' Drives the input-setup page of a wizard form. Choosing an entry in CmbBoxInputType first calls
' AggiornaInizioFineScalaIngresso, then relabels and shows up to four scaled-measurement text
' boxes for that input type, and enables the cold-junction group only for thermocouple entries.
' Small helpers convert between signed values and their unsigned 16-bit form, and turn 4xxxx-style
' register numbers into zero-based offsets. Other handlers enable the burnout group, mirror the
' filter trackbar in a label, and keep the rejection combo at index 0 or 1, using the shared
' ComboBoxInAggiornamento flag as a re-entry guard.
Imports System.globalization
Imports System.Resources

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps CmbBoxInputType.SelectedIndex to the visible measurement fields. Index 0 is current, 1
    ''' is voltage and 2 is potentiometer, each with one field. Indexes 3 to 10 are thermocouple
    ''' types J, K, R, S, T, B, E and N, each with four fields. Indexes 11 to 22 are resistance
    ''' sensors in groups of three (PT 100, NI 100, PT 500, PT 1000). An index outside 0 to 22, such
    ''' as -1 with nothing selected, leaves every field blank and hidden and leaves tbTipoIngresso
    ''' unchanged.
    ''' </summary>
    Private Sub AggiornaTestConfigurazione()

        ' Everything is cleared and hidden first so that each branch only turns on what it needs.
        ' Without this, moving from a thermocouple (four fields) to current (one field) would
        ' leave three stale labels and boxes on screen.
        Label_MisuraScalata1.Text = ""
        Label_MisuraScalata2.Text = ""
        Label_MisuraScalata3.Text = ""
        Label_MisuraScalata4.Text = ""
        tbMisuraScalata1.Visible = False
        tbMisuraScalata2.Visible = False
        tbMisuraScalata3.Visible = False
        tbMisuraScalata4.Visible = False

        If (CmbBoxInputType.SelectedIndex = 0) Then
            tbTipoIngresso.Text = My.Resources.Corrente
            Label_MisuraScalata1.Text = My.Resources.CorrenteMisurata
            tbMisuraScalata1.Visible = True
        ElseIf (CmbBoxInputType.SelectedIndex = 1) Then
            tbTipoIngresso.Text = My.Resources.Tensione
            Label_MisuraScalata1.Text = My.Resources.TensioneMisurata
            tbMisuraScalata1.Visible = True
        ElseIf (CmbBoxInputType.SelectedIndex = 2) Then
            tbTipoIngresso.Text = My.Resources.Potenziometro
            Label_MisuraScalata1.Text = My.Resources.Percentuale
            tbMisuraScalata1.Visible = True
        ElseIf (CmbBoxInputType.SelectedIndex = 3) Then
            ' The thermocouple letter is appended to the localized word, so only the word itself
            ' changes with the UI language.
            tbTipoIngresso.Text = My.Resources.Termocoppia & " J"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True
        ElseIf (CmbBoxInputType.SelectedIndex = 4) Then
            tbTipoIngresso.Text = My.Resources.Termocoppia & " K"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 5) Then
            tbTipoIngresso.Text = My.Resources.Termocoppia & " R"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 6) Then
            tbTipoIngresso.Text = My.Resources.Termocoppia & " S"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 7) Then
            tbTipoIngresso.Text = My.Resources.Termocoppia & " T"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 8) Then
            tbTipoIngresso.Text = My.Resources.Termocoppia & " B"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 9) Then
            tbTipoIngresso.Text = My.Resources.Termocoppia & " E"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 10) Then
            tbTipoIngresso.Text = My.Resources.Termocoppia & " N"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.TensioneCompensata
            Label_MisuraScalata3.Text = My.Resources.TensioneNonCompensata
            Label_MisuraScalata4.Text = My.Resources.TensioneGiuntoFreddo
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True
            tbMisuraScalata4.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 11) Then
            ' The sensor name is a literal rather than a resource, and three consecutive indexes
            ' (11, 12, 13) share it.
            tbTipoIngresso.Text = "PT 100"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 12) Then
            tbTipoIngresso.Text = "PT 100"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            ' The middle entry of each resistance group (12, 15, 18, 21) is the only one with a
            ' third field, labelled with ResistenzaFilo1. The first and last entries of each group
            ' show only temperature and resistance.
            Label_MisuraScalata3.Text = My.Resources.ResistenzaFilo1
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 13) Then
            tbTipoIngresso.Text = "PT 100"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 14) Then
            tbTipoIngresso.Text = "NI 100"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 15) Then
            tbTipoIngresso.Text = "NI 100"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            Label_MisuraScalata3.Text = My.Resources.ResistenzaFilo1
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 16) Then
            tbTipoIngresso.Text = "NI 100"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 17) Then
            tbTipoIngresso.Text = "PT 500"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 18) Then
            tbTipoIngresso.Text = "PT 500"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            Label_MisuraScalata3.Text = My.Resources.ResistenzaFilo1
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 19) Then
            tbTipoIngresso.Text = "PT 500"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 20) Then
            tbTipoIngresso.Text = "PT 1000"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 21) Then
            tbTipoIngresso.Text = "PT 1000"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            Label_MisuraScalata3.Text = My.Resources.ResistenzaFilo1
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
            tbMisuraScalata3.Visible = True

        ElseIf (CmbBoxInputType.SelectedIndex = 22) Then
            tbTipoIngresso.Text = "PT 1000"
            Label_MisuraScalata1.Text = My.Resources.Temperatura
            Label_MisuraScalata2.Text = My.Resources.Resistenza
            tbMisuraScalata1.Visible = True
            tbMisuraScalata2.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' The scale range is refreshed before the test display. The cold-junction group is then
    ''' enabled for exactly the thermocouple indexes 3 to 10 handled in AggiornaTestConfigurazione.
    ''' </summary>
    Private Sub CmbBoxInputType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBoxInputType.SelectedIndexChanged

        AggiornaInizioFineScalaIngresso()

        AggiornaTestConfigurazione()

        If (CmbBoxInputType.SelectedIndex >= 3) And (CmbBoxInputType.SelectedIndex <= 10) Then
            DratefenGroupBox_TC_CJ.Enabled = True
        Else
            DratefenGroupBox_TC_CJ.Enabled = False
            ' Leaving the thermocouple range resets the cold-junction choice to its first entry.
            ' This keeps a disabled group from holding a previously chosen option. For example,
            ' going from index 4 to index 11 disables the group and sets ComboBox_ColdJunction to
            ' 0.
            ComboBox_ColdJunction.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Returns the unsigned 16-bit form of a signed value by adding 65536 to negatives: -1 gives
    ''' 65535 and -32768 gives 32768. Non-negative input is returned as is. There is no range check,
    ''' so 70000 stays 70000 and -70000 gives -4464.
    ''' </summary>
    Private Function Int32_To_UnsignedShort(ByVal val As Integer) As Integer
        If (val < 0) Then
            Int32_To_UnsignedShort = 65536 + val
        Else
            Int32_To_UnsignedShort = val

        End If
    End Function

    ''' <summary>
    ''' Reverses Int32_To_UnsignedShort by testing only bit 15: 65535 gives -1, 32768 gives -32768,
    ''' and 32767 is unchanged. Higher bits are not masked, so 98304 (bit 15 set) becomes 32768. For
    ''' inputs from -32768 to 32767, getint(Int32_To_UnsignedShort(x)) returns x.
    ''' </summary>
    Private Function getint(ByVal val As Integer) As Integer

        If ((val And &H8000) <> 0) Then
            getint = val - 65536
        Else
            getint = val
        End If

    End Function

    ''' <summary>
    ''' Index 0 of the burnout combo disables the burnout settings group, and any other index,
    ''' including -1, enables it.
    ''' </summary>
    Private Sub ComboBox_BurnAttivo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_BurnAttivo.SelectedIndexChanged
        If (ComboBox_BurnAttivo.SelectedIndex = 0) Then
            GroupBoxBurn.Enabled = False
        Else
            GroupBoxBurn.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Turns a register number in 40001-based numbering into a zero-based offset: 40001 gives 0 and
    ''' 40010 gives 9. Because the parameter is an Object, the subtraction is resolved at run time,
    ''' and a value that cannot be converted to a number fails then rather than at compile time.
    ''' </summary>
    Private Function Registro(ByVal addr As Object) As Integer
        Return CInt(addr - 40001)
    End Function

    ''' <summary>
    ''' Handling both Scroll and ValueChanged keeps the label in step whether the user drags the
    ''' thumb or code sets Value.
    ''' </summary>
    Private Sub TrackBar_Filtraggio_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_Filtraggio.Scroll, TrackBar_Filtraggio.ValueChanged
        Label_Filtraggio.Text = TrackBar_Filtraggio.Value.ToString

    End Sub

    ''' <summary>
    ''' Only forwards to Aggiorna_Reiezioni, so that the guard logic lives in one place.
    ''' </summary>
    Private Sub ComboBox_REIEZIONE_REALE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Aggiorna_Reiezioni()

    End Sub

    ''' <summary>
    ''' ComboBoxInAggiornamento works as a re-entry flag shared with the rest of the class. It is
    ''' set to 1 while SelectedIndex is being assigned, because that assignment can raise
    ''' SelectedIndexChanged again. A nested call sees 1 and returns at once instead of recursing.
    ''' </summary>
    Private Sub Aggiorna_Reiezioni()

        If (ComboBoxInAggiornamento = 0) Then

            ComboBoxInAggiornamento = 1

            ' Index 1 is kept as it is, and any other index (0, 2 or -1) is forced to 0, so the
            ' combo ends on one of its first two entries.
            If (ComboBox_Reiezione.SelectedIndex = 1) Then
                ComboBox_Reiezione.SelectedIndex = 1
            Else
                ComboBox_Reiezione.SelectedIndex = 0
            End If

            ' The flag is cleared only after the assignment so that later user selections are
            ' processed again.
            ComboBoxInAggiornamento = 0

        End If

    End Sub

End Class
