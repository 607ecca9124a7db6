Imports Controlli

Public Class ProceduraTests

    <Fact>
    Sub Start_ShowsPageZeroThenNextGoesToPageOne()
        Using f As Procedura_guidata = Avvia()
            Assert.Same(f.Label_version.Parent, Pagina(f))
            ' For example "VER 1.23": the word VER, a space, then two dot-separated digit groups.
            Assert.Matches("^VER \d+\.\d+$", f.Label_version.Text)
            Assert.Equal(Testi.StNonConnesso, f.txtStato.Text)
            f.btnAvanti.PerformClick()
            Assert.Same(f.btnRicercaAut.Parent, Pagina(f))
        End Using
    End Sub

    <Fact>
    Sub Offline_ShowsMenuWithInstrumentButtonsDisabled()
        Using f As Procedura_guidata = Avvia()
            f.btnAvanti.PerformClick()
            f.btnOffline.PerformClick()
            Assert.Same(f.btnNuovaCfg.Parent, Pagina(f))
            ' Offline there is no instrument, so Test, Load from instrument and Send stay
            ' disabled.
            Assert.False(f.btnTestCfg.Enabled)
            Assert.False(f.btnLoadStrum.Enabled)
            Assert.False(f.Btn_InviaCfg.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Ini_ReadsDefaultsAndWritesKeepingOtherLines()
        ' A GUID folder that does not exist yet: reading returns the default, and the first write
        ' must create the folder.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString(), "Easy_Z_113.ini")
        Assert.Equal("d", clsINI.INI_LEGGI(file, "S", "K", "d"))
        clsINI.INI_SCRIVI(file, "S", "K", "1")
        clsINI.INI_SCRIVI(file, "T", "K", "2")
        ' Sections and keys match without regard to case. So s/k replaces the K=1 line, keeping
        ' the new spelling "k", while J is added inside [S] before [T]. A missing key or section
        ' yields the default.
        clsINI.INI_SCRIVI(file, "s", "k", "3")
        clsINI.INI_SCRIVI(file, "S", "J", "4")
        Assert.Equal({"[S]", "k=3", "J=4", "[T]", "K=2"}, IO.File.ReadAllLines(file))
        Assert.Equal("3", clsINI.INI_LEGGI(file, "S", "K", "d"))
        Assert.Equal("2", clsINI.INI_LEGGI(file, "t", "k", "d"))
        Assert.Equal("d", clsINI.INI_LEGGI(file, "T", "J", "d"))
        Assert.Equal("d", clsINI.INI_LEGGI(file, "U", "K", "d"))
    End Sub

End Class
