''' <summary>
''' Checks the wizard's configuration pages with no instrument attached. NuovaConfigurazione walks
''' from page 0 through Next, Offline and New configuration. Each test then sets controls directly,
''' reads them back with Configurazione, and identifies the shown page with Pagina. A Risponditore
''' answers message boxes and file dialogs, so saving and loading go through the real dialogs with a
''' temporary path, and its Messaggi list shows whether a message appeared.
''' </summary>
Public Class ConfigurazioneTests

    ''' <summary>
    ''' Offline skips the instrument search, and New configuration fills the controls with the
    ''' values checked in the first test and shows the input-type page.
    ''' </summary>
    Private Shared Function NuovaConfigurazione() As Procedura_guidata
        Dim f As Procedura_guidata = Avvia()
        f.btnAvanti.PerformClick()
        f.btnOffline.PerformClick()
        f.btnNuovaCfg.PerformClick()
        Return f
    End Function

    <Fact>
    Sub NewConfiguration_LoadsDefaultsAndWalksThePages()
        ' The Risponditore is given no answers, so any message box would get OK; the empty
        ' Messaggi check proves none opened.
        Using r As New Risponditore(), f As Procedura_guidata = NuovaConfigurazione()
            Assert.Empty(r.Messaggi)
            ' The values follow Configurazione's order. For example, "3" is the input-type index,
            ' "5" the filtering track bar, "800" and "0" the high and low thresholds of alarm 1,
            ' and "1000" the stop input value.
            Assert.Equal({"3", "1", "5", "0", "1", "0", "0", "0", "1", "0", "2", "2", "800", "0", "1000", "100", "0", "0", "0", "0", "0", "1000", "0", "0"}, Configurazione(f))
            ' Each page is taken as the parent of a control on it, and Pagina reads TabPages(0),
            ' so the page being shown is always the first tab.
            Dim pagine() As TabPage = {f.CmbBoxInputType.Parent, f.ComboBox_BurnAttivo.Parent, f.ComboBoxAlarmType1.Parent, f.ComboBoxAlarmType2.Parent, f.Btn_InviaCfg.Parent}
            Assert.Same(pagine(0), Pagina(f))
            For i As Integer = 1 To 4
                f.btnAvanti.PerformClick()
                Assert.Same(pagine(i), Pagina(f))
            Next
            For i As Integer = 3 To 0 Step -1
                f.btnIndietro.PerformClick()
                Assert.Same(pagine(i), Pagina(f))
            Next
            ' One Back beyond the first configuration page returns to the menu holding New
            ' configuration, not to page 0.
            f.btnIndietro.PerformClick()
            Assert.Same(f.btnNuovaCfg.Parent, Pagina(f))
        End Using
    End Sub

    <Fact>
    Sub SavedFileLoadsBackControlByControl_BadFileShowsError()
        ' A fresh GUID name in the temp folder, which the Risponditore types into both the save
        ' dialog and the open dialog.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".z113")
        Dim attesi() As String
        Using r As New Risponditore() With {.File = file}, f As Procedura_guidata = NuovaConfigurazione()
            ImpostaConfigurazione(f)
            ' Captured after ImpostaConfigurazione, so the reload is compared against changed
            ' controls rather than defaults.
            attesi = Configurazione(f)
            For i As Integer = 1 To 4
                f.btnAvanti.PerformClick()
            Next
            f.btnSaveCfgFile.PerformClick()
            Assert.Empty(r.Messaggi)
        End Using
        Assert.Equal(25, IO.File.ReadAllLines(file).Length)
        ' A new wizard instance, so the compared values can only come from the file; a good load
        ' lands on the page with Send to instrument.
        Using r As New Risponditore() With {.File = file}, f As Procedura_guidata = Avvia()
            f.btnAvanti.PerformClick()
            f.btnOffline.PerformClick()
            f.btnModCfg.PerformClick()
            f.btnLoadFile.PerformClick()
            Assert.Same(f.btnSendStrum.Parent, Pagina(f))
            Assert.Equal(attesi, Configurazione(f))
            ' Breaks only the FILTERING entry, which ImpostaConfigurazione set through the track
            ' bar to 7. The reload then shows ErrLoadFile and stays on the Load file page.
            IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("FILTERING=7", "FILTERING=x"))
            f.btnIndietro.PerformClick()
            f.btnLoadFile.PerformClick()
            Assert.Equal(Testi.ErrLoadFile, r.Messaggi(0))
            Assert.Same(f.btnLoadFile.Parent, Pagina(f))
        End Using
    End Sub

    <Fact>
    Sub InputType_MovesRangesClampsValuesAndSetsUnits()
        Using f As Procedura_guidata = NuovaConfigurazione()
            f.CmbBoxInputType.SelectedIndex = 0
            Assert.Equal({0D, 20500D}, {f.NumericUpDownSogliaHigh1.Minimum, f.NumericUpDownSogliaHigh1.Maximum})
            Assert.Equal("uA", f.LabelValoreSogliaHigh1.Text)
            ' Both values fit the index-0 range but lie above index 3's maximum of 1200, so
            ' switching type clamps both to 1200. Isteresi2 takes the same range as the
            ' thresholds.
            f.NumericUpDownSogliaHigh1.Value = 20000
            f.NumericUpDownIsteresi2.Value = 5000
            f.CmbBoxInputType.SelectedIndex = 3
            Assert.Equal({-210D, 1200D, 1200D}, {f.NumericUpDownSogliaHigh1.Minimum, f.NumericUpDownSogliaHigh1.Maximum, f.NumericUpDownSogliaHigh1.Value})
            Assert.Equal({-210D, 1200D, 1200D}, {f.NumericUpDownIsteresi2.Minimum, f.NumericUpDownIsteresi2.Maximum, f.NumericUpDownIsteresi2.Value})
            Assert.Equal(ChrW(&HFFFD) & "C", f.LabelValoreMinInput.Text)
            ' -100 is below the 0 minimum of index 1, so the start value is raised to 0.
            f.NumericUpDownStartInputValue.Value = -100
            f.CmbBoxInputType.SelectedIndex = 1
            Assert.Equal({0D, 10500D, 0D}, {f.NumericUpDownStartInputValue.Minimum, f.NumericUpDownStartInputValue.Maximum, f.NumericUpDownStartInputValue.Value})
            Assert.Equal("mV", f.LabelValoreIsteresi2.Text)
            f.CmbBoxInputType.SelectedIndex = 14
            Assert.Equal({-60D, 250D}, {f.NumericUpDownStopInputValue.Minimum, f.NumericUpDownStopInputValue.Maximum})
            Assert.Equal({0D, 10500D}, {f.NumericUpDownIsteresi1.Minimum, f.NumericUpDownIsteresi1.Maximum})
        End Using
    End Sub

    <Fact>
    Sub Groups_FollowTheirCombos()
        Using f As Procedura_guidata = NuovaConfigurazione()
            Assert.True(f.DratefenGroupBox_TC_CJ.Enabled)
            ' Index 11 disables the cold-junction group and resets its combo to 0; index 10
            ' enables the group again.
            f.CmbBoxInputType.SelectedIndex = 11
            Assert.False(f.DratefenGroupBox_TC_CJ.Enabled)
            Assert.Equal(0, f.ComboBox_ColdJunction.SelectedIndex)
            f.CmbBoxInputType.SelectedIndex = 10
            Assert.True(f.DratefenGroupBox_TC_CJ.Enabled)
            f.ComboBox_BurnAttivo.SelectedIndex = 0
            Assert.False(f.GroupBoxBurn.Enabled)
            f.ComboBoxFail.SelectedIndex = 1
            Assert.True(f.GroupBoxAnalisiRange.Enabled)
            ' The alarm type decides which thresholds and output group are live: type 1 disables
            ' only the high threshold, type 3 only the output group, and for alarm 2 type 0
            ' disables only the low threshold.
            f.ComboBoxAlarmType1.SelectedIndex = 1
            Assert.Equal({False, True, True}, {f.NumericUpDownSogliaHigh1.Enabled, f.NumericUpDownSogliaLow1.Enabled, f.GroupBoxUscita1.Enabled})
            f.ComboBoxAlarmType1.SelectedIndex = 3
            Assert.Equal({True, True, False}, {f.NumericUpDownSogliaHigh1.Enabled, f.NumericUpDownSogliaLow1.Enabled, f.GroupBoxUscita1.Enabled})
            f.ComboBoxAlarmType2.SelectedIndex = 0
            Assert.Equal({True, False, True}, {f.NumericUpDownSogliaHigh2.Enabled, f.NumericUpDownSogliaLow2.Enabled, f.GroupBoxUscita2.Enabled})
            f.ComboBoxAlarmType2.SelectedIndex = 3
            Assert.False(f.GroupBoxUscita2.Enabled)
        End Using
    End Sub

End Class
