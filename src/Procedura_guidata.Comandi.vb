' Runs a guided setup wizard for an instrument reached over a serial Modbus RTU link. The shared
' field stato holds the current page: each button handler sets it, sets the Back and Next buttons,
' and then calls nuovaTab to show that page. The constructor reads the interface language from an
' INI settings file before the controls are built. While the window is in front, Timer4 polls
' holding registers, shows the scaled readings and turns status LEDs on or off from a bit-packed
' error word, and it goes back to the not-connected page if the link drops. Other handlers check a
' remote XML feed for a newer version, open help for the current page, and pick a working folder.
Imports System.Threading
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports System.Reflection

Partial Public Class Procedura_guidata
    Inherits Form

    ''' <summary>
    ''' Timer4_Tick compares the result with finestra_applicazione, so polling only runs while that
    ''' window is the active window of the calling thread.
    ''' </summary>
    Public Declare Ansi Function GetActiveWindow Lib "user32.dll" () As IntPtr

    '---------------------
    ' COSTANTI
    '---------------------

    '---------------------
    ' VARIABILI
    '---------------------

    Private mCom As New Controlli.clsSeriale
    ''' <summary>
    ''' mRtu performs every register read in Timer4_Tick, and the serial port held by mCom is closed
    ''' at the end of each tick and in its error path.
    ''' </summary>
    Private mRtu As New Controlli.clsModbus

    ' Tabs present in the application
    Dim tabs As TabPage() = New TabPage(-1) {}

    ' Current Tab
    Dim stato As Integer = 0

    Dim NumericUpDownInAggiornamento As Integer = 0 'Controllo aggiornato da NumericUpDown
    Dim ComboBoxInAggiornamento As Integer = 0      'Controllo aggiornato da ComboBox

    ''' <summary>
    ''' Fixed text labels for the configuration items, one string per setting, all under the
    ''' CONFIGURATION section name.
    ''' </summary>
    Dim sezMain As String = "CONFIGURATION"
    Dim KeyInputType As String = "INPUT TYPE"
    Dim KeyAbilitazioneGiuntoFreddo As String = "COLD JUNCTION COMPENSATION"
    Dim KeyFiltraggio As String = "FILTERING"
    Dim KeyReiezione As String = "REJECTION"
    Dim KeyAbilitazioneBurn As String = "BURN ENABLE"
    Dim KeyBurnAction As String = "BURN ACTION"
    Dim KeyAlarm1Type As String = "ALARM1 TYPE"
    Dim KeyOutput1Type As String = "OUTPUT1 TYPE"
    Dim KeyAlarm2Type As String = "ALARM2 TYPE"
    Dim KeyOutput2Type As String = "OUTPUT2 TYPE"
    Dim KeyHyst1 As String = "HYSTERESIS ALARM1"
    Dim KeyHyst2 As String = "HYSTERESIS ALARM2"
    Dim KeyThresholdHigh1 As String = "THRESHOLD HIGH ALARM1"
    Dim KeyThresholdHigh2 As String = "THRESHOLD HIGH ALARM2"
    Dim KeyThresholdLow1 As String = "THRESHOLD LOW ALARM1"
    Dim KeyThresholdLow2 As String = "THRESHOLD LOW ALARM2"
    Dim KeyShootDelay1 As String = "SHOOT DELAY ALARM1"
    Dim KeyRecoveryDelay1 As String = "SHOOT RECOVERY ALARM1"
    Dim KeyShootDelay2 As String = "SHOOT DELAY ALARM2"
    Dim KeyRecoveryDelay2 As String = "SHOOT RECOVERY ALARM2"
    Dim KeyRangeStart As String = "INPUT RANGE START"
    Dim KeyRangeStop As String = "INPUT RANGE STOP"
    Dim KeyAbilitazioneFailRange As String = "FAIL RANGE INPUT ENABLE"
    Dim KeyFailRangeAction As String = "FAIL RANGE ACTION"

    ' Variabili globali dell'interfaccia grafica
    Dim Cold_junction_Filter_level As Integer = 0
    Dim Rejection_Burn As Integer = 0 ' per la compatibilit� con Easy_Z_113


    ''' <summary>
    ''' While this stays IntPtr.Zero, the check in Timer4_Tick passes only when GetActiveWindow also
    ''' returns zero, that is, when no window of this thread is active.
    ''' </summary>
    Dim finestra_applicazione As IntPtr = IntPtr.Zero
    Private VALIs(-1) As Int32
    Private dimVALIS As Int32 = 0
    Private wkdir As String = ""

    'Gestione ricerca automatica registri
    Dim ra_values() As String = {"0,0,1-15", "4,0,1-15", "2,0,1-15", "6,0,1-15"}
    Dim ra_index As Integer = 0
    Dim ra_addr As Integer = 0
    Dim ra_addr_max As Integer = 0
    Dim ra_total As Integer = 0
    Dim ra_tent As Integer = 0
    Dim ra_newAddr As Boolean = True
    ''' <summary>
    ''' When True, Btn_InviaCfg_Click must get a successful ricercaOffline before it sends anything.
    ''' </summary>
    Dim offline As Boolean = False
    Dim TestCfg_EseguiResetZ170 As Boolean = False


#Region "FINESTRE GUI"

    ''' <summary>
    ''' Polling step. It checks the link, reads the input type, shows the readings for that type,
    ''' then reads the status word and sets one LED per bit.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        Dim finestra_attuale As IntPtr = GetActiveWindow()
        If finestra_applicazione = finestra_attuale Then
            Try
                'Controllo se la comunicazione ModBUS � ancora attiva
                If Not checkConnected(ricautComs(ricautIndCom), 9600, 0, ricautAddr) Then
                    Timer4.Stop()
                    visualizzaMsg(My.Resources.CambioParModbus)
                    Me.txtStato.Text = My.Resources.StNonConnesso
                    stato = 1
                    Me.btnAvanti.Enabled = False
                    Me.btnIndietro.Enabled = False
                    nuovaTab()
                    Exit Sub
                End If

                ' Register 2 holds the input type index and is assigned straight to the combo. An
                ' index outside the combo's items throws ArgumentOutOfRangeException, which the
                ' Catch below handles.
                Dim arryVal() As Integer = mRtu.Read_Holding_Registers(2, 1)

                ' An empty reply counts as a communication error, and the tick ends before any
                ' field is updated.
                If arryVal.Length = 0 Then
                    rcvModbusError(Nothing)
                    Exit Sub
                End If
                Me.CmbBoxInputType.SelectedIndex = arryVal(0)

                pBarReading.Value = 5
                Dim formato As String = "0.0"

                ' Register 133, read as two registers, is the main reading for every valid type.
                ' Thermocouples (3 to 10) also read 111 and 109. The three RTD groups add one, two
                ' or three resistances from 117, 125 and 127. For example, index 15 reads 133, 117
                ' and 125.
                Select Case CmbBoxInputType.SelectedIndex
                    Case 0 'uA
                        arryVal = mRtu.Read_Holding_Registers(133, 2)
                        ' getFloat decodes a float from the register array starting at the given
                        ' offset. The format "0.0" rounds to one decimal in the current culture:
                        ' 23.456 shows as "23.5", or "23,5" under an Italian culture.
                        tbMisuraScalata1.Text = getFloat(arryVal, 0).ToString(formato) + " uA"
                    Case 1 'mV
                        arryVal = mRtu.Read_Holding_Registers(133, 2)
                        tbMisuraScalata1.Text = getFloat(arryVal, 0).ToString(formato) + " mV"
                    Case 2 '%
                        arryVal = mRtu.Read_Holding_Registers(133, 2)
                        tbMisuraScalata1.Text = getFloat(arryVal, 0).ToString(formato) + " %"
                    Case 3 To 10 'Termocoppie
                        arryVal = mRtu.Read_Holding_Registers(133, 2)
                        tbMisuraScalata1.Text = getFloat(arryVal, 0).ToString(formato) + " �C"
                        ' Four registers hold two floats. The one at offset 2 goes to the second
                        ' field and the one at offset 0 to the third.
                        arryVal = mRtu.Read_Holding_Registers(111, 4)
                        tbMisuraScalata2.Text = getFloat(arryVal, 2).ToString(formato) + " mV"
                        tbMisuraScalata3.Text = getFloat(arryVal, 0).ToString(formato) + " mV"
                        arryVal = mRtu.Read_Holding_Registers(109, 2)
                        tbMisuraScalata4.Text = getFloat(arryVal, 0).ToString(formato) + " mV"
                    Case 11, 14, 17, 20 'RTD
                        arryVal = mRtu.Read_Holding_Registers(133, 2)
                        tbMisuraScalata1.Text = getFloat(arryVal, 0).ToString(formato) + " �C"
                        arryVal = mRtu.Read_Holding_Registers(117, 2)
                        tbMisuraScalata2.Text = getFloat(arryVal, 0).ToString(formato) + " ohm"
                    Case 12, 15, 18, 21 'RTD
                        arryVal = mRtu.Read_Holding_Registers(133, 2)
                        tbMisuraScalata1.Text = getFloat(arryVal, 0).ToString(formato) + " �C"
                        arryVal = mRtu.Read_Holding_Registers(117, 2)
                        tbMisuraScalata2.Text = getFloat(arryVal, 0).ToString(formato) + " ohm"
                        arryVal = mRtu.Read_Holding_Registers(125, 2)
                        tbMisuraScalata3.Text = getFloat(arryVal, 0).ToString(formato) + " ohm"
                    Case 13, 16, 19, 22 'RTD
                        arryVal = mRtu.Read_Holding_Registers(133, 2)
                        tbMisuraScalata1.Text = getFloat(arryVal, 0).ToString(formato) + " �C"
                        arryVal = mRtu.Read_Holding_Registers(117, 2)
                        tbMisuraScalata2.Text = getFloat(arryVal, 0).ToString(formato) + " ohm"
                        arryVal = mRtu.Read_Holding_Registers(125, 2)
                        tbMisuraScalata3.Text = getFloat(arryVal, 0).ToString(formato) + " ohm"
                        arryVal = mRtu.Read_Holding_Registers(127, 2)
                        tbMisuraScalata4.Text = getFloat(arryVal, 0).ToString(formato) + " ohm"
                    ' Any index outside 0 to 22 puts the error text in all four fields instead of
                    ' a value.
                    Case Else 'Errore
                        tbMisuraScalata1.Text = My.Resources.Errore
                        tbMisuraScalata2.Text = My.Resources.Errore
                        tbMisuraScalata3.Text = My.Resources.Errore
                        tbMisuraScalata4.Text = My.Resources.Errore
                End Select
                pBarReading.Value = 10

                pBarReading.Value = 20

                pBarReading.Value = 30

                pBarReading.Value = 35

                pBarReading.Value = 40

                pBarReading.Value = 45

                pBarReading.Value = 50

                pBarReading.Value = 80
                arryVal = mRtu.Read_Holding_Registers(5, 1)
                ' Masking keeps only the low byte: a register value of 4660 (0x1234) gives 52
                ' (0x34).
                Dim boolVal As Integer = arryVal(0) And 255

                pBarReading.Value = 85

                'Lettura parola di stato errore generale
                arryVal = mRtu.Read_Holding_Registers(100, 1)
                ' Each bit of register 100 drives one LED on its own: 1 EEPROM, 2 NTC, 4 burn, 8
                ' range high, 16 range low, 1024 alarm 1, 2048 alarm 2. For example, 1030 = 1024 +
                ' 4 + 2 turns on NTC, burn and alarm 1 and turns the others off.
                If (arryVal(0) And 1) <> 0 Then
                    PictureBoxErroreEeeprom.BackgroundImage = My.Resources.led_acceso
                Else
                    PictureBoxErroreEeeprom.BackgroundImage = My.Resources.led_spento
                End If

                If (arryVal(0) And 2) <> 0 Then
                    PictureBoxErroreNTC.BackgroundImage = My.Resources.led_acceso
                Else
                    PictureBoxErroreNTC.BackgroundImage = My.Resources.led_spento
                End If

                If (arryVal(0) And 4) <> 0 Then
                    PictureBoxErroreBurn.BackgroundImage = My.Resources.led_acceso
                Else
                    PictureBoxErroreBurn.BackgroundImage = My.Resources.led_spento
                End If

                If (arryVal(0) And 8) <> 0 Then
                    picLedErroreRangeUP.BackgroundImage = My.Resources.led_acceso
                Else
                    picLedErroreRangeUP.BackgroundImage = My.Resources.led_spento
                End If

                If (arryVal(0) And 16) <> 0 Then
                    picLedErroreRangeDOWN.BackgroundImage = My.Resources.led_acceso
                Else
                    picLedErroreRangeDOWN.BackgroundImage = My.Resources.led_spento
                End If

                'Lettura allarmi
                If (arryVal(0) And 1024) <> 0 Then
                    PictureBoxAllarme1.BackgroundImage = My.Resources.led_acceso
                Else
                    PictureBoxAllarme1.BackgroundImage = My.Resources.led_spento
                End If


                If (arryVal(0) And 2048) <> 0 Then
                    PictureBoxAllarme2.BackgroundImage = My.Resources.led_acceso
                Else
                    PictureBoxAllarme2.BackgroundImage = My.Resources.led_spento
                End If

                pBarReading.Value = 90

                pBarReading.Value = 95

                If mCom.Serial_isOpen Then
                    mCom.Serial_Close()
                End If

                pBarReading.Value = 100

                mCom.Serial_Close()
            Catch ex As Exception
                'porta chiusa
                If mCom.Serial_isOpen Then
                    ' Any exception in the poll ends here, such as a bad input index or a reply
                    ' too short for arryVal(0). The port is closed but Timer4 is not stopped, so
                    ' polling tries again on the next tick.
                    mCom.Serial_Close()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The exit menu item goes through Me.Close, so it also asks for this confirmation; declining
    ''' cancels the close.
    ''' </summary>
    Private Sub Procedura_guidata_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not visualizzaConfermaMsg(My.Resources.FinePrg) Then
            e.Cancel = True
        End If
    End Sub
#End Region


    ''' <summary>
    ''' The culture is set before InitializeComponent so that the localized resources of the form
    ''' load in the chosen language.
    ''' </summary>
    Public Sub New()
        ' The settings file lives at Documents\Dratefen\Easy_Z_113\Easy_Z_113.ini.
        inifile = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        inifile = IO.Path.Combine(inifile, "Dratefen")
        inifile = IO.Path.Combine(inifile, "Easy_Z_113")
        inifile = IO.Path.Combine(inifile, "Easy_Z_113.ini")
        Try
            ' The language code defaults to "en". An unrecognized culture name makes
            ' CreateSpecificCulture throw, and the Catch then falls back to English.
            cult = clsINI.INI_LEGGI(inifile, sezGenerale, keyLang, "en")
            Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = CultureInfo.CreateSpecificCulture(cult)
        Catch ex As Exception
            cult = "en"
            Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = CultureInfo.CreateSpecificCulture(cult)
        End Try

        InitializeComponent()

        ' Double buffering with all painting in WM_PAINT reduces flicker when the pages redraw.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.EnableNotifyMessage Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()

    End Sub

    ''' <summary>
    ''' The stored folder is used as the dialog's starting point. The INI is written only on OK; on
    ''' cancel, wkdir keeps the value just read.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        wkdir = clsINI.INI_LEGGI(inifile, sezGenerale, keyWkDir, "")
        Dim fbd As FolderBrowserDialog = New FolderBrowserDialog
        fbd.Description = My.Resources.WorkDir
        fbd.SelectedPath = wkdir


        If fbd.ShowDialog() = DialogResult.OK Then
            wkdir = fbd.SelectedPath
            clsINI.INI_SCRIVI(inifile, sezGenerale, keyWkDir, wkdir)
        End If
    End Sub

    ''' <summary>
    ''' Stopping Timer3 ends the automatic search. Both navigation buttons are disabled on the
    ''' not-connected page.
    ''' </summary>
    Private Sub btnStopRicAut_Click(sender As Object, e As EventArgs) Handles btnStopRicAut.Click
        Timer3.Stop()
        stato = 1
        txtStato.Text = My.Resources.StNonConnesso
        nuovaTab()
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
    End Sub

    'Sub for the HELP button
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        showHelp()
    End Sub

    ''' <summary>
    ''' All three timers are stopped so that no polling, search or port refresh runs on page 1.
    ''' Unlike stopping the search, this enables both navigation buttons.
    ''' </summary>
    Private Sub ButtonHome_Click(sender As Object, e As EventArgs) Handles ButtonHome.Click

        Timer4.Stop()
        Timer3.Stop()
        Timer2.Stop()
        stato = 1
        txtStato.Text = My.Resources.StNonConnesso
        btnAvanti.Enabled = True
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub

    'Sub to convert the version of the update feed
    Private Function convertVersionDratefen(s As String) As Version
        ' Reads the characters at positions 1, 2 and 3 as single digits and skips position 0. For
        ' example, "V215" gives 2.1.5.0. A non-digit or a string shorter than four characters
        ' throws, and checkVersione catches it.
        Return New Version(CInt(s.Substring(1, 1)), CInt(s.Substring(2, 1)), CInt(s.Substring(3, 1)), 0)
    End Function

    'PROGRAM UPDATE SECTION
    Private Sub checkVersione()
        Dim versione As Version = Nothing
        Dim url As String = ""
        Dim reader As XmlTextReader = Nothing

        Try
            'Lettura del link da cui scaricare l'eventuale aggiornamento
            Dim urlUpdate As String = clsINI.INI_LEGGI(inifile, sezGenerale, keyUpdate, "")
            ' Setting XmlResolver to Nothing means no DTDs or external entities are fetched while
            ' the feed is parsed.
            reader = New XmlTextReader(urlUpdate)
            reader.XmlResolver = Nothing

            '---------------------------------------------------
            'Lettura file XML
            reader.MoveToContent()
            Dim ultimaTag As String = ""
            ' The root element must match the name stored in the INI, or versione stays Nothing
            ' and an error is shown. Each text node belongs to the most recently opened element,
            ' so a later version or url text replaces an earlier one.
            If reader.NodeType = XmlNodeType.Element And reader.Name = clsINI.INI_LEGGI(inifile, sezGenerale, keyUpdateName, "") Then
                While reader.Read()
                    If reader.NodeType = XmlNodeType.Element Then
                        ultimaTag = reader.Name
                    ElseIf reader.NodeType = XmlNodeType.Text And reader.HasValue Then
                        If ultimaTag = "version" Then
                            versione = convertVersionDratefen(reader.Value)
                        ElseIf ultimaTag = "url" Then
                            url = reader.Value
                        End If
                    End If
                End While
            End If
            reader.Close()
            '-----------------------------
            If versione Is Nothing Then
                visualizzaMsgErrore(My.Resources.Aggiornamento, Nothing)
            ElseIf Assembly.GetExecutingAssembly().GetName().Version.CompareTo(versione) < 0 Then
                If visualizzaConfermaMsg(My.Resources.nuovaVersione) Then
                    If url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse url.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                        Process.Start(url)
                    End If
                End If
            Else
                visualizzaMsg(My.Resources.versioneAggiornata)
            End If
        Catch ex As Exception
            ' A missing update URL, a network failure or an unreadable feed all end here with an
            ' error message, and the reader is closed.
            If reader IsNot Nothing Then
                reader.Close()
            End If
            visualizzaMsgErrore(My.Resources.Aggiornamento, ex)
        End Try
    End Sub


    Private Sub showHelp()
        Dim keyHelp As String
        Dim helpfile As String = Path.Combine(Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath), My.Resources.HelpFile)
        Try
            ' The keyword comes from the section sezHelp plus the culture, keyed by the page
            ' number: stato 8 in "en" looks up key "8". If the lookup fails, help opens without a
            ' keyword.
            keyHelp = clsINI.INI_LEGGI(inifile, sezHelp & cult, String.Format("{0}", stato), "")
            System.Windows.Forms.Help.ShowHelp(Me, helpfile, HelpNavigator.KeywordIndex, keyHelp)
        Catch ex As Exception
            System.Windows.Forms.Help.ShowHelp(Me, helpfile)
        End Try
    End Sub

    ''' <summary>
    ''' Array.Sort compares strings as text, so port names end up in reverse text order: COM1,
    ''' COM10, COM3, COM9 become COM9, COM3, COM10, COM1. Errors from the port list are ignored.
    ''' </summary>
    Private Sub Timer2_action()
        Try
            Dim names() As String = mCom.Get_Serial()

            Array.Sort(names)
            Array.Reverse(names)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Timer2_Tick_1(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2_action()
    End Sub

    Private Sub btnModCfg_Click(sender As Object, e As EventArgs) Handles btnModCfg.Click
        stato = 8
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub


    Private Sub ButtonTornaMenuCfg_Click(sender As Object, e As EventArgs) Handles ButtonTornaMenuCfg.Click
        stato = 7
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True
        nuovaTab()
    End Sub


    Private Sub LinguaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LinguaToolStripMenuItem1.Click
        cambiaLingua(True)

    End Sub

    Private Sub ControllaAggiornamentoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ControllaAggiornamentoToolStripMenuItem1.Click
        checkVersione()
    End Sub


    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The port list is refreshed at once and then on every Timer2 tick, and offline mode is turned
    ''' off.
    ''' </summary>
    Private Sub btnRicercaMan_Click(sender As Object, e As EventArgs)
        stato = 11
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        Timer2_action()
        Timer2.Start()
        setOffline(False)
    End Sub


    Private Sub btnSendMultipleStrum_Click(sender As Object, e As EventArgs)
        stato = 17
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
    End Sub

    Private Sub Btn_InviaCfg_Click(sender As Object, e As EventArgs) Handles Btn_InviaCfg.Click
        If offline Then
            ' If the offline search fails, the user goes to page 6 with the port list refreshing,
            ' and nothing is sent.
            If Not ricercaOffline() Then
                stato = 6
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
                Timer2_action()
                Timer2.Start()
                Return
            End If
        End If

        pBar1.Value = 0
        pBar1.Visible = True
        ' The progress bar is visible only while sendModbus runs, and it is reset and hidden again
        ' after the call returns.
        sendModbus(pBar1, True)
        pBar1.Value = 0
        pBar1.Visible = False
    End Sub
End Class
