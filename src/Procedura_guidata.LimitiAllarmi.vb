Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves a live range to the new limits the way a NumericUpDown does: the upper limit is
    ''' applied first, then the lower, and after each step the low limit and the value are kept
    ''' inside the range. The value is expected to start between the current limits, because only
    ''' the narrowing branches clamp it. Example: from low 0, high 100, value 50 to new limits
    ''' -50..-10 the high step gives low -10, value -10, high -10, and the low step then gives low
    ''' -50. The result is -50..-10 with value -10.
    ''' </summary>
    Private Sub ImponiLimiti(ByRef ValoreAttuale As Single, _
                                 ByRef LowLimitAttuale As Single, _
                                 ByRef HighLimitAttuale As Single, _
                                 ByVal NewLowLimit As Single, _
                                 ByVal NewHighLimit As Single)

        'MODIFICA IL VALORE ATTUALE
        'MODIFICA L'EVENTUAL VALORE ATTUALE DI CUI VIENE IMPOSTATO UN NUOVO LIMITE
        'ACCETTA ANCHE VALORI NEGATIVI
        'SE IL NUOVO VALORE � OLTRE IL LIMITE IMPONI UGUALANZA AL LIMITE

        'GESTISCE LO SCORRIMENTO DEI VALORI NEL NUMERIC UP DOWN
        'PRIMA AGGIORNO IL NEW UPPER LIMIT E POI IL NEW LOWER LIMIT NELLA CONFIGURAZIONE ATTUALE

        If NewHighLimit >= HighLimitAttuale Then

            'IMPONGO NEW UPPER LIMIT NELLA CONFIGURAZIONE ATTUALE
            HighLimitAttuale = NewHighLimit

        ElseIf NewHighLimit < HighLimitAttuale Then

            'UPDATE LOWER LIMIT (SE IL NEW UPPER LIMIT E' MINORE DI LOWER LIMIT NELLA CONFIG ATTUALE)
            If LowLimitAttuale > NewHighLimit Then
                ' Keeps low at or below the new high, so the range never inverts between the two
                ' steps.
                LowLimitAttuale = NewHighLimit
            End If

            'UPDATE VALORE ATTUALE (SE IL NEW UPPER LIMIT E' MINORE DI VALORE ATTUALE ALLORA LI UGUAGLIO)
            If NewHighLimit < ValoreAttuale Then
                ' The value is clamped only when the limit shrinks. A widening limit leaves it as
                ' it was.
                ValoreAttuale = NewHighLimit
            End If

            'IMPONGO NEW UPPER LIMIT NELLA CONFIGURAZIONE ATTUALE
            HighLimitAttuale = NewHighLimit

        End If


        ' This step compares against the limits already changed by the high step. Example: from
        ' 0..100 with value 50 to new limits 200..300, the high step only sets high to 300, and
        ' this branch lifts the value from 50 to 200 and the low limit to 200.
        If NewLowLimit <= LowLimitAttuale Then

            'IMPONGO NEW LOWER LIMIT NELLA CONFIGURAZIONE ATTUALE
            LowLimitAttuale = NewLowLimit

        ElseIf NewLowLimit > LowLimitAttuale Then

            'UPDATE IL NEW UPPER LIMIT (SE IL NEW LOWER LIMIT E' MAGGIORE DI UPPER LIMIT NELLA CONFIG ATTUALE
            If HighLimitAttuale < NewLowLimit Then
                ' This is reached only when the new low limit is above the new high limit.
                ' Example: new limits 10..5 end as low 10, high 10 and value 10, so the high limit
                ' ends equal to NewLowLimit and not NewHighLimit.
                HighLimitAttuale = NewLowLimit
            End If

            'UPDATE VALORE ATTUALE (SE LA CONFIG ATT E' MINORE DEL NEW LOWER LIMIT ALLORA LOS UGUAGLIO)
            If NewLowLimit > ValoreAttuale Then
                ValoreAttuale = NewLowLimit
            End If

            ' Set last so the checks above still compare against the old low limit.
            LowLimitAttuale = NewLowLimit

        End If

    End Sub


    ''' <summary>
    ''' Only indices 0, 1 and 2 get their own unit. Every other index, including -1 when nothing is
    ''' selected, shows the same string as the final Else.
    ''' </summary>
    Private Sub ImponiLabelScaleIngresso()

        'AGGIORNAMENTO DEL LABEL DI SCALA NELL'ANALISI INPUT (INIZIALIZZATO DI DEFAULT IN EasyBoardZ113
        If CmbBoxInputType.SelectedIndex = 0 Then

            'A
            AggiornaLabelScaleIngresso("uA")

        ElseIf CmbBoxInputType.SelectedIndex = 1 Then

            'MV
            AggiornaLabelScaleIngresso("mV")

        ElseIf CmbBoxInputType.SelectedIndex = 2 Then

            '%
            AggiornaLabelScaleIngresso("%")

        ElseIf CmbBoxInputType.SelectedIndex = 3 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 4 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 5 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 6 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 7 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 8 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 9 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 10 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 11 Or _
            CmbBoxInputType.SelectedIndex = 12 Or _
            CmbBoxInputType.SelectedIndex = 13 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 14 Or _
            CmbBoxInputType.SelectedIndex = 15 Or _
            CmbBoxInputType.SelectedIndex = 16 Then

            '�C
            AggiornaLabelScaleIngresso("�C")

        ElseIf CmbBoxInputType.SelectedIndex = 17 Or _
            CmbBoxInputType.SelectedIndex = 18 Or _
            CmbBoxInputType.SelectedIndex = 19 Then

            '�C
            AggiornaLabelScaleIngresso("�C")
        Else

            ' This also covers index -1 and any index above 19.
            AggiornaLabelScaleIngresso("�C")
        End If

    End Sub

    ''' <summary>
    ''' One string goes to all eight unit labels, so input range, hysteresis and both outputs'
    ''' thresholds always show the same unit.
    ''' </summary>
    Private Sub AggiornaLabelScaleIngresso(ByVal str As String)

        LabelValoreMinInput.Text = str
        LabelValoreMaxInput.Text = str
        LabelValoreIsteresi1.Text = str
        LabelValoreSogliaHigh1.Text = str
        LabelValoreSogliaLow1.Text = str
        LabelValoreIsteresi2.Text = str
        LabelValoreSogliaHigh2.Text = str
        LabelValoreSogliaLow2.Text = str

    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        showHelp()
    End Sub

    Private Sub ComboBoxAlarmType1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAlarmType1.SelectedIndexChanged
        ' Index 0 is upper only, 1 is lower only and 2 is both, each with output 1 enabled. Any
        ' other index, including -1, leaves both threshold fields enabled and disables output 1.
        If ComboBoxAlarmType1.SelectedIndex = 0 Then
            'INPUT ALARM
            'UPPER ALARM - NO LOWER ALARM

            'LABEL LOWER SET POINT 1 DISABLED
            LabelSogliaLow1.Enabled = False

            'NUMERIC UP-DOWN DISABLED
            NumericUpDownSogliaLow1.Enabled = False

            'LABEL VALORI LOWER SET POINT 1 DISABLED
            LabelValoreSogliaLow1.Enabled = False

            'LABEL UPPER SET POINT 1 ENABLED
            LabelSogliaHigh1.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaHigh1.Enabled = True

            'LABEL VALORI UPPER SET POINT 1 ENABLED
            LabelValoreSogliaHigh1.Enabled = True

            'ABILITA USCITA
            GroupBoxUscita1.Enabled = True

        ElseIf ComboBoxAlarmType1.SelectedIndex = 1 Then
            'INPUT ALARM
            'NO UPPER ALARM - LOWER ALARM

            'LABEL LOWER SET POINT 1 ENABLED
            LabelSogliaLow1.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaLow1.Enabled = True

            'LABEL VALORI LOWER SET POINT 1 ENABLED
            LabelValoreSogliaLow1.Enabled = True

            'LABEL UPPER SET POINT 1 DISABLED
            LabelSogliaHigh1.Enabled = False

            'NUMERIC UP-DOWN DISABLED
            NumericUpDownSogliaHigh1.Enabled = False

            'LABEL VALORI UPPER SET POINT 1 DISABLED
            LabelValoreSogliaHigh1.Enabled = False

            'ABILITA USCITA
            GroupBoxUscita1.Enabled = True


        ElseIf ComboBoxAlarmType1.SelectedIndex = 2 Then
            'INPUT ALARM
            'UPPER ALARM - LOWER ALARM

            'LABEL LOWER SET POINT 1 ENABLED
            LabelSogliaLow1.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaLow1.Enabled = True

            'LABEL VALORI LOWER SET POINT 1 ENABLED
            LabelValoreSogliaLow1.Enabled = True

            'LABEL UPPER SET POINT 1 ENABLED
            LabelSogliaHigh1.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaHigh1.Enabled = True

            'LABEL VALORI UPPER SET POINT 1 ENABLED
            LabelValoreSogliaHigh1.Enabled = True

            'ABILITA USCITA
            GroupBoxUscita1.Enabled = True

        Else
            'INPUT ALRM
            'NO UPPER ALARM - NO LOWER ALARM
            'LABEL LOWER SET POINT 1 ENABLED
            LabelSogliaLow1.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaLow1.Enabled = True

            'LABEL VALORI LOWER SET POINT 1 ENABLED
            LabelValoreSogliaLow1.Enabled = True

            'LABEL UPPER SET POINT 1 ENABLED
            LabelSogliaHigh1.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaHigh1.Enabled = True

            'LABEL VALORI UPPER SET POINT 1 ENABLED
            LabelValoreSogliaHigh1.Enabled = True

            'DISABILITA USCITA
            GroupBoxUscita1.Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Applies the same index mapping as output 1, to the output 2 controls.
    ''' </summary>
    Private Sub ComboBoxAlarmType2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAlarmType2.SelectedIndexChanged

        ' Any index other than 0, 1 or 2, including -1, disables the output 2 group box.
        If ComboBoxAlarmType2.SelectedIndex = 0 Then
            'INPUT ALARM
            'UPPER ALARM - NO LOWER ALARM

            'LABEL LOWER SET POINT 2 DISABLED
            LabelSogliaLow2.Enabled = False

            'NUMERIC UP-DOWN DISABLED
            NumericUpDownSogliaLow2.Enabled = False

            'LABEL VALORI LOWER SET POINT 2 DISABLED
            LabelValoreSogliaLow2.Enabled = False

            'LABEL UPPER SET POINT 2 ENABLED
            LabelSogliaHigh2.Enabled = True


            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaHigh2.Enabled = True


            'LABEL VALORI UPPER SET POINT 2 ENABLED
            LabelValoreSogliaHigh2.Enabled = True


            'ABILITA USCITA
            GroupBoxUscita2.Enabled = True


        ElseIf ComboBoxAlarmType2.SelectedIndex = 1 Then
            'INPUT ALARM
            'NO UPPER ALARM - LOWER ALARM


            'LABEL LOWER SET POINT 2 ENABLED
            LabelSogliaLow2.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaLow2.Enabled = True

            'LABEL VALORI LOWER SET POINT 2 ENABLED
            LabelValoreSogliaLow2.Enabled = True

            'LABEL UPPER SET POINT 2 DISABLED
            LabelSogliaHigh2.Enabled = False

            'NUMERIC UP-DOWN DISABLED
            NumericUpDownSogliaHigh2.Enabled = False

            'LABEL VALORI UPPER SET POINT 2 DISABLED
            LabelValoreSogliaHigh2.Enabled = False


            'ABILITA USCITA
            GroupBoxUscita2.Enabled = True

        ElseIf ComboBoxAlarmType2.SelectedIndex = 2 Then
            'INPUT ALARM
            'UPPER ALARM - LOWER ALARM

            'LABEL LOWER SET POINT 2 ENABLED
            LabelSogliaLow2.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaLow2.Enabled = True

            'LABEL VALORI LOWER SET POINT 2 ENABLED
            LabelValoreSogliaLow2.Enabled = True

            'LABEL UPPER SET POINT 2 ENABLED
            LabelSogliaHigh2.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaHigh2.Enabled = True

            'LABEL VALORI UPPER SET POINT 2 ENABLED
            LabelValoreSogliaHigh2.Enabled = True


            'ABILITA USCITA
            GroupBoxUscita2.Enabled = True

        Else
            'INPUT ALARM
            'NO UPPER ALARM - NO LOWER ALARM

            'LABEL LOWER SET POINT 2 ENABLED
            LabelSogliaLow2.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaLow2.Enabled = True

            'LABEL VALORI LOWER SET POINT 2 ENABLED
            LabelValoreSogliaLow2.Enabled = True


            'LABEL UPPER SET POINT 2 ENABLED
            LabelSogliaHigh2.Enabled = True

            'NUMERIC UP-DOWN ENABLED
            NumericUpDownSogliaHigh2.Enabled = True

            'LABEL VALORI UPPER SET POINT 2 ENABLED
            LabelValoreSogliaHigh2.Enabled = True


            'DISABILITA USCITA
            GroupBoxUscita2.Enabled = False

        End If

    End Sub

    Private Sub ComboBoxFail_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFail.SelectedIndexChanged
        ' Only index 0 disables the range group. Any other index, including -1 with no selection,
        ' enables it.
        If ComboBoxFail.SelectedIndex = 0 Then
            GroupBoxAnalisiRange.Enabled = False
        Else
            GroupBoxAnalisiRange.Enabled = True
        End If
    End Sub

End Class
