Imports Controlli

Public Class MenuTests

    ''' <summary>
    ''' Gives each test its own INI or feed file, so tests never touch a shared settings file.
    ''' </summary>
    Private Shared Function FileTemporaneo(ByVal estensione As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & estensione)
    End Function

    <Fact>
    Sub Language_ChoiceLandsInSettingsAndNextStartIsItalian()
        Using r As New Risponditore() With {.Lingua = 1}, f As Procedura_guidata = Avvia()
            ' Set before any menu click, so the language choice is written to this temp file.
            f.inifile = FileTemporaneo(".ini")
            ' The language dialog gets list index 1 and is confirmed; the only message must be the
            ' restart warning, and "it" lands under the language key.
            f.LinguaToolStripMenuItem1.PerformClick()
            Assert.Equal({Testi.avvertimentoRestart}, r.Messaggi)
            Assert.Equal("it", clsINI.INI_LEGGI(f.inifile, Procedura_guidata.sezGenerale, Procedura_guidata.keyLang, ""))
        End Using
        ' The second start must read "it" from this settings file in the user's documents folder.
        ' Its existing lines are kept so that Finally can restore them, or delete the file if it
        ' was absent.
        Dim impostazioni As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Dratefen", "Easy_Z_113", "Easy_Z_113.ini")
        Dim prima() As String = If(IO.File.Exists(impostazioni), IO.File.ReadAllLines(impostazioni), Nothing)
        Try
            clsINI.INI_SCRIVI(impostazioni, Procedura_guidata.sezGenerale, Procedura_guidata.keyLang, "it")
            Using f As Procedura_guidata = Avvia()
                Assert.Equal("Non connesso", f.txtStato.Text)
            End Using
        Finally
            If prima Is Nothing Then IO.File.Delete(impostazioni) Else IO.File.WriteAllLines(impostazioni, prima)
        End Try
    End Sub

    <Fact>
    Sub CheckForUpdate_NewerAsksOlderIsUpToDateNoFeedFails()
        ' False cancels the first message box, the new-version question; every later box gets OK.
        Using r As New Risponditore(False), f As Procedura_guidata = Avvia()
            f.inifile = FileTemporaneo(".ini")
            Dim feed As String = FileTemporaneo(".xml")
            clsINI.INI_SCRIVI(f.inifile, Procedura_guidata.sezGenerale, Procedura_guidata.keyUpdateName, "easyz113")
            clsINI.INI_SCRIVI(f.inifile, Procedura_guidata.sezGenerale, Procedura_guidata.keyUpdate, feed)
            ' V999 must count as newer than the program and V000 as older, giving nuovaVersione
            ' and then versioneAggiornata. An empty feed key then yields Aggiornamento; Take(3)
            ' ignores anything after.
            For Each versione As String In {"V999", "V000"}
                IO.File.WriteAllText(feed, "<easyz113><version>" & versione & "</version><url>https://localhost/</url></easyz113>")
                f.ControllaAggiornamentoToolStripMenuItem1.PerformClick()
            Next
            clsINI.INI_SCRIVI(f.inifile, Procedura_guidata.sezGenerale, Procedura_guidata.keyUpdate, "")
            f.ControllaAggiornamentoToolStripMenuItem1.PerformClick()
            Assert.Equal({Testi.nuovaVersione, Testi.versioneAggiornata, Testi.Aggiornamento}, r.Messaggi.Take(3))
        End Using
    End Sub

    <Fact>
    Sub Exit_AsksAndCancelKeepsTheWindow()
        ' Outside Using, since the second Exit disposes the form itself.
        Dim f As Procedura_guidata = Avvia()
        ' Cancel for the first exit confirmation, OK for the second.
        Using r As New Risponditore(False, True)
            f.ExitToolStripMenuItem.PerformClick()
            Assert.True(f.Visible)
            f.ExitToolStripMenuItem.PerformClick()
            Assert.True(Attendi(Function() f.IsDisposed))
            Assert.Equal({Testi.FinePrg, Testi.FinePrg}, r.Messaggi)
        End Using
    End Sub

    <Fact>
    Sub HomeStopsTheSearchAndBackToMenuShowsTheMenu()
        Using r As New Risponditore(), f As Procedura_guidata = Avvia()
            f.btnAvanti.PerformClick()
            f.btnRicercaAut.PerformClick()
            f.ButtonHome.PerformClick()
            ' Three seconds of pumping with no condition, so a late message from the stopped
            ' search would still be caught.
            Attendi(Function() False, 3)
            Assert.Empty(r.Messaggi)
            Assert.Same(f.btnRicercaAut.Parent, Pagina(f))
            f.btnOffline.PerformClick()
            f.btnNuovaCfg.PerformClick()
            For i As Integer = 1 To 4
                f.btnAvanti.PerformClick()
            Next
            ' From the last configuration page, Back to menu returns to the page with New
            ' configuration.
            f.ButtonTornaMenuCfg.PerformClick()
            Assert.Same(f.btnNuovaCfg.Parent, Pagina(f))
        End Using
    End Sub

    <Fact>
    Sub EasySetupInit_LeavesOnlyTheFileMenu()
        Using f As Procedura_guidata = Avvia()
            f.EasySetupInit()
            ' The comparison covers every top-level item, so any extra item left in the strip
            ' fails it.
            Assert.Equal({f.FileToolStripMenuItem1}, f.MenuStrip1.Items.Cast(Of ToolStripItem)())
        End Using
    End Sub

End Class
