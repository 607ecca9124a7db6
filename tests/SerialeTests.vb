Imports System.IO.Ports
Imports Controlli

Public Class SerialeTests

    <Fact>
    Sub AutomaticSearch_ConnectsRejectsOldFirmwareAndReportsNotFound()
        Using r As New Risponditore(), f As Procedura_guidata = Avvia()
            ' Another address of the search's range, and an identity whose low byte is set.
            Using New Strumento("address=3", "0=22976")
                Connetti(f)
                Assert.Equal(Testi.StConnesso & "2700", f.txtStato.Text)
            End Using
            f.ButtonHome.PerformClick()
            ' The value in register 1 makes the search reject the instrument with FwError and
            ' remain on the search page.
            Using New Strumento("1=2600")
                f.btnRicercaAut.PerformClick()
                ' The search completes while messages are pumped, so the test waits for the
                ' Risponditore to record the box instead of checking right after the click.
                Assert.True(Attendi(Function() r.Messaggi.Count = 1))
            End Using
            Assert.Equal(Testi.FwError, r.Messaggi(0))
            Assert.Same(f.btnRicercaAut.Parent, Pagina(f))
            ' With no instrument running, the search must try its whole range before NonTrovatoZ,
            ' hence 120 seconds instead of the default 20.
            f.btnRicercaAut.PerformClick()
            Assert.True(Attendi(Function() r.Messaggi.Count = 2, 120))
            Assert.Equal(Testi.NonTrovatoZ, r.Messaggi(1))
            Assert.Same(f.btnRicercaAut.Parent, Pagina(f))
        End Using
    End Sub

    <Fact>
    Sub SentConfigurationReadsBack_SilentInstrumentShowsErrors()
        Using r As New Risponditore(), f As Procedura_guidata = Avvia()
            Dim attesi() As String
            Using New Strumento()
                Connetti(f)
                f.btnNuovaCfg.PerformClick()
                ImpostaConfigurazione(f)
                ' Overrides ImpostaConfigurazione's input type and cold junction before the
                ' expected values are captured.
                f.CmbBoxInputType.SelectedIndex = 4
                f.ComboBox_ColdJunction.SelectedIndex = 1
                attesi = Configurazione(f)
                For i As Integer = 1 To 4
                    f.btnAvanti.PerformClick()
                Next
                ' Registri reads the device's registers directly, so the test checks that the send
                ' put 49568 in register 99.
                f.Btn_InviaCfg.PerformClick()
                Assert.Equal({Testi.SendOk}, r.Messaggi)
                Assert.Equal(49568, Z113.Strumento.Registri(99))
                f.ButtonTornaMenuCfg.PerformClick()
                ' New configuration reloads the defaults, so only a read from the instrument can
                ' bring back the sent values.
                f.btnNuovaCfg.PerformClick()
                Assert.NotEqual(attesi, Configurazione(f))
                f.btnIndietro.PerformClick()
                f.btnModCfg.PerformClick()
                f.btnLoadStrum.PerformClick()
                Assert.Equal({Testi.SendOk, Testi.ReadOk}, r.Messaggi)
                Assert.Equal(attesi, Configurazione(f))
                Assert.Same(f.btnSendStrum.Parent, Pagina(f))
            End Using
            ' The instrument is stopped now, so Send gives SendErr and Load gives ReadErr, which
            ' also returns the wizard to the search page.
            f.btnSendStrum.PerformClick()
            Assert.Equal(Testi.SendErr, r.Messaggi(2))
            f.btnIndietro.PerformClick()
            f.btnLoadStrum.PerformClick()
            Assert.Equal(Testi.ReadErr, r.Messaggi(3))
            Assert.Same(f.btnRicercaAut.Parent, Pagina(f))
        End Using
    End Sub

    <Fact>
    Sub AfterLoadingOffline_SendGoesToPageOneAndChangeToPageThree()
        Using r As New Risponditore(), f As Procedura_guidata = Avvia()
            ' A file known to load without error, so the test is only about where Change and Send
            ' lead.
            r.File = Procedura_guidata.default_ini
            f.btnAvanti.PerformClick()
            f.btnOffline.PerformClick()
            f.btnModCfg.PerformClick()
            f.btnLoadFile.PerformClick()
            f.btnChangeCfg.PerformClick()
            Assert.Same(f.CmbBoxInputType.Parent, Pagina(f))
            f.btnIndietro.PerformClick()
            f.btnModCfg.PerformClick()
            f.btnLoadFile.PerformClick()
            ' Offline, Send has no instrument to reach, so it goes to the search page without any
            ' message.
            f.btnSendStrum.PerformClick()
            Assert.Same(f.btnRicercaAut.Parent, Pagina(f))
            Assert.Empty(r.Messaggi)
        End Using
    End Sub

    <Fact>
    Sub TestPage_ShowsMeasuresAndLeds_LostInstrumentReturnsToPageOne()
        ' A LED counts as lit when its image's pixel at (8, 8) has a green channel above 150.
        Dim acceso As Func(Of PictureBox, Boolean) = Function(p) CType(p.BackgroundImage, Drawing.Bitmap).GetPixel(8, 8).G > 150
        Using r As New Risponditore(), f As Procedura_guidata = Avvia()
            Dim leds() As PictureBox = {f.PictureBoxErroreEeeprom, f.PictureBoxErroreNTC, f.PictureBoxErroreBurn, f.picLedErroreRangeUP, f.picLedErroreRangeDOWN, f.PictureBoxAllarme1, f.PictureBoxAllarme2}
            ' Registers preset so the test page shows a J thermocouple, four measures and a known
            ' set of LEDs.
            Using New Strumento("address=3", "2=3", "133=f25.5", "111=f1.5", "113=f0.5", "109=f2", "117=f100.5", "125=f1.5", "127=f2.5", "100=2052")
                Connetti(f)
                f.btnTestCfg.PerformClick()
                ' The page fills its fields asynchronously, so the test waits for the last measure
                ' before checking.
                Assert.True(Attendi(Function() f.tbMisuraScalata4.Text <> ""))
                Assert.Equal(Testi.Termocoppia & " J", f.tbTipoIngresso.Text)
                ' Values print with one decimal and their unit, e.g. a whole 2 shows as "2.0 mV".
                Assert.Equal({"25.5 " & ChrW(&HFFFD) & "C", "0.5 mV", "1.5 mV", "2.0 mV"}, {f.tbMisuraScalata1.Text, f.tbMisuraScalata2.Text, f.tbMisuraScalata3.Text, f.tbMisuraScalata4.Text})
                Assert.Equal({False, False, True, False, False, False, True}, leds.Select(acceso))
                ' Changed while the test page is polling, so the next reading must show PT 100 in
                ' ohm. The lit LEDs then move from burn and alarm 2 to EEPROM, range up and alarm
                ' 1.
                Z113.Strumento.Registri(2) = 13
                Z113.Strumento.Registri(100) = 1 + 8 + 1024
                Assert.True(Attendi(Function() f.tbMisuraScalata4.Text.EndsWith("ohm")))
                Assert.Equal("PT 100", f.tbTipoIngresso.Text)
                Assert.Equal({"100.5 ohm", "1.5 ohm", "2.5 ohm"}, {f.tbMisuraScalata2.Text, f.tbMisuraScalata3.Text, f.tbMisuraScalata4.Text})
                Assert.Equal({True, False, False, True, False, True, False}, leds.Select(acceso))
            End Using
            ' Once the instrument stops, the wizard shows CambioParModbus and returns to the
            ' search page. The extra two seconds show that no second message follows.
            Assert.True(Attendi(Function() r.Messaggi.Count > 0))
            Assert.True(Attendi(Function() Pagina(f) Is f.btnRicercaAut.Parent))
            Attendi(Function() False, 2)
            Assert.Equal({Testi.CambioParModbus}, r.Messaggi)
        End Using
    End Sub

    <Fact>
    Sub Modbus_ExceptionAnswerOtherAddressAndRetries_GiveEmptyArrays()
        Using New Strumento("150=7")
            Dim com As New clsSeriale()
            com.Serial_Open("/dev/ttyUSB0", 9600, Parity.None, 8, StopBits.One, 100, Handshake.None)
            ' Timeout is in milliseconds, as the timing check below assumes.
            Dim rtu As New clsModbus() With {.Address = 1, .Timeout = 300, .nRetry = 1}
            rtu.Modbus_setSerial(com)
            ' Register 150 was preset to 7, and 151, never set, reads 0.
            Assert.Equal({7, 0}, rtu.Read_Holding_Registers(150, 2))
            ' The instrument answers this request with an exception, and both read and write turn
            ' it into an empty array.
            Assert.Empty(rtu.Read_Holding_Registers(199, 2))
            Assert.Empty(rtu.Write_Multiple_Register(199, 2, {1, 2}))
            ' No device answers address 2, so the read fails after nRetry attempts. Three times
            ' the 300 ms timeout is about 900 ms, inside the 880 to 1500 bounds.
            rtu.Address = 2
            rtu.nRetry = 3
            Dim tempo As Stopwatch = Stopwatch.StartNew()
            Assert.Empty(rtu.Read_Holding_Registers(150, 1))
            Assert.InRange(tempo.ElapsedMilliseconds, 880, 1500)
            ' The calls below run after Serial_Close and must still succeed. The write's first
            ' element is 9, the start address it was given, and the read returns the 5 just
            ' written.
            com.Serial_Close()
            rtu.Address = 1
            Assert.Equal({9}, rtu.Write_Multiple_Register(9, 1, {5}).Take(1))
            Assert.Equal({5}, rtu.Read_Holding_Registers(9, 1))
        End Using
    End Sub

End Class
