' Runs a tabbed setup wizard for an instrument that talks Modbus RTU over a serial port. Every tab
' page is moved into the tabs array on load, and only the page at index stato is shown; Next and
' Back move stato through a fixed transition map and call nuovaTab to swap the visible page.
' Automatic search is driven by Timer3, one probe per tick, across every serial port and every
' address range listed in ra_values. A probe first checks the identity register (checkConnected),
' then the firmware register (check_fw_rel). Wizard settings can be saved as INI key/value pairs,
' with combo boxes stored as "text,index".
Imports Controlli.clsModbus
Imports System.IO.Ports
Imports Controlli

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Current culture name, passed to the language selection dialog as its starting choice.
    ''' </summary>
    Dim cult As String
    ''' <summary>
    ''' Path of the application INI file; the caller must set it before Load, which reads the
    ''' working directory from it.
    ''' </summary>
    Public inifile As String
    ''' <summary>
    ''' Serial port names for the automatic search, sorted and then reversed, so ports are probed in
    ''' descending name order.
    ''' </summary>
    Dim ricautComs() As String
    ''' <summary>
    ''' Index into ricautComs of the port currently being probed by Timer3.
    ''' </summary>
    Dim ricautIndCom As Integer
    Dim ricautBaud As Integer
    Dim ricautParity As Integer
    ''' <summary>
    ''' Address at which automatic search found the instrument; it starts at 1 and is overwritten on
    ''' success.
    ''' </summary>
    Dim ricautAddr As Integer

    ''' <summary>
    ''' Section and key names used with clsINI for the application INI file.
    ''' </summary>
    Public Shared sezGenerale As String = "GENERAL"
    Public Shared sezHelp As String = "HELP-"
    Public Shared keyWkDir As String = "WORKING DIR"
    Public Shared keyLang As String = "LANGUAGE"
    Public Shared keyStart As String = "FIRSTSTART"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"
    ''' <summary>
    ''' Default configuration file, expected beside the executable and sharing the .z113 extension
    ''' used by saved configurations.
    ''' </summary>
    Public Shared default_ini As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.z113")

    ''' <summary>
    ''' Leaves the menu bar with only the file menu, dropping every other top-level item.
    ''' </summary>
    Public Sub EasySetupInit()
        ' azzeramento barra menu
        MenuStrip1.Items.Clear()
        MenuStrip1.Items.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem1})
    End Sub

    ''' <summary>
    ''' Returns True only when the dialog closes with OK; any other result, such as closing the
    ''' window, counts as a refusal.
    ''' </summary>
    Public Function visualizzaConfermaMsg(ByVal s As String) As Boolean
        Dim frmMsg = New frmVisualizzaMessaggio(2, s, Me.Location, Me.Size)
        If frmMsg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return True
        End If
        Return False
    End Function

    Public Sub visualizzaMsg(ByVal s As String)
        Dim frmMsg = New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        frmMsg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the message first and then, only if an exception was given, its full ToString text
    ''' (type, message and stack) in a second dialog.
    ''' </summary>
    Public Sub visualizzaMsgErrore(ByVal s As String, ByVal ex As Exception)
        Dim frmMsg = New frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
        frmMsg.ShowDialog()
        If ex IsNot Nothing Then
            Dim frmMsgEx = New frmVisualizzaMessaggio(1, ex.ToString, Me.Location, Me.Size)
            frmMsgEx.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Each pass takes page 0 and removes it, so tabs keeps the designer order and a page's index
    ''' equals the state number that shows it.
    ''' </summary>
    Private Sub Procedura_guidata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' eliminazione tabs
        ReDim tabs(Tab.TabCount - 1)
        Dim i As Integer
        For i = 0 To Tab.TabCount - 1
            tabs(i) = Tab.TabPages(0)
            Tab.TabPages.RemoveAt(0)
        Next
        ' From here on exactly one page is in the control, which is what nuovaTab relies on when
        ' it removes index 0.
        stato = 0
        Tab.TabPages.Add(tabs(stato))
        ' eliminazione titolo della tab
        Tab.TabPages(0).Text = ""
        btnIndietro.Enabled = False
        btnAvanti.Enabled = True
        ButtonHome.Enabled = True
        txtStato.Text = My.Resources.StNonConnesso
        ' recupero versione
        Dim myver As System.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        ' Minor and build are printed with no separator, so version 1.2.3 displays as "VER 1.23".
        Label_version.Text = String.Format("VER {0}.{1}{2}", myver.Major, myver.Minor, myver.Build)
        wkdir = clsINI.INI_LEGGI(inifile, sezGenerale, keyWkDir, "")
    End Sub

    ''' <summary>
    ''' Stores the chosen culture under LANGUAGE in the application INI; b decides whether to tell
    ''' the user a restart is needed for it to take effect.
    ''' </summary>
    Private Sub cambiaLingua(ByVal b As Boolean)
        Dim frmSLing = New frmSelezioneLinguaggio(cult)
        If frmSLing.ShowDialog() = Windows.Forms.DialogResult.OK Then
            clsINI.INI_SCRIVI(inifile, sezGenerale, keyLang, frmSLing.cult)
            If b Then
                visualizzaMsg(My.Resources.avvertimentoRestart)
            End If
        End If
    End Sub

    'Build Word type 1
    Private Sub buildWord(ByRef reply() As Integer, ByVal pos As Integer, ByVal s As String)
        ' creazione della parola
        If (s.Length Mod 2) <> 0 Then
            ' Pads odd-length text with a zero character so each register gets two characters.
            s = s & Char.MinValue
        End If
        ' Packs two characters per register, the second in the high byte: "AB" gives 66 × 256 + 65
        ' = 16961 at reply(pos). The caller must size reply to hold Length/2 entries from pos.
        For c As Integer = 0 To ((s.Length / 2) - 1)
            reply(pos + c) = (Asc(s.Chars(2 * c + 1)) * 256) + Asc((s.Chars(2 * c)))
        Next
    End Sub

    'Funzione si shifting a destra
    Private Function Right_Shift(ByVal valore As UInt32, ByVal nr_bit As Int32) As UInt32
        ' Shifts by integer division by a power of two, for example 40 shifted right by 3 is 40 \
        ' 8 = 5.
        Return (valore \ (2 ^ nr_bit))
    End Function


    'Funzione si shifting a sinistra
    Private Function Left_Shift(ByVal valore As UInt32, ByVal nr_bit As Int32) As UInt32
        ' Shifts by multiplying by a power of two, for example 5 shifted left by 3 is 40.
        Return (valore * (2 ^ nr_bit))
    End Function

    ''' <summary>
    ''' mCom is shared by every probe, so any port left open, for example after a successful
    ''' checkConnected, is released here.
    ''' </summary>
    Private Sub Procedura_guidata_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If mCom.Serial_isOpen Then
            mCom.Serial_Close()
        End If
    End Sub

    ''' <summary>
    ''' Forward transitions: 0→1, 3→5→13→4→6, 12→6 and 14→15→16→18→12. Any other state keeps its
    ''' value, and nuovaTab just redisplays the same page.
    ''' </summary>
    Private Sub btnAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvanti.Click
        If stato = 0 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 3 Then
            stato = 5
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 4 Then
            stato = 6
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 5 Then
            stato = 13
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 12 Then
            stato = 6
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 13 Then
            stato = 4
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 14 Then
            stato = 15
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 15 Then
            stato = 16
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 16 Then
            stato = 18
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 18 Then
            stato = 12
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 11 Then
            ' State 11 works in online mode; the sequence below shows the firmware and
            ' not-connected messages and ends back on state 11.
            setOffline(False)
            Try
                Timer2.Stop()
                stato = 7
                btnAvanti.Enabled = False
                btnIndietro.Enabled = True
                showStatoConnesso()
                visualizzaMsg(My.Resources.FwError)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 11
                btnAvanti.Enabled = True
                btnIndietro.Enabled = True
                visualizzaMsg(My.Resources.NonConnessoaZ)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 11
                btnAvanti.Enabled = True
                btnIndietro.Enabled = True
            Catch ex As Exception
                visualizzaMsg(My.Resources.NonConnessoaZ)
                txtStato.Text = My.Resources.StNonConnesso
            End Try
        End If
        nuovaTab()

    End Sub

    Dim fw As Integer
    ''' <summary>
    ''' Appends the firmware value last read by check_fw_rel to the connected-status text.
    ''' </summary>
    Private Sub showStatoConnesso()
        txtStato.Text = My.Resources.StConnesso
        txtStato.Text = txtStato.Text & String.Format("{0}", fw)
    End Sub

    Private Sub showStatoDisconnesso()
        txtStato.Text = My.Resources.StNonConnesso
    End Sub

    ''' <summary>
    ''' Replaces the single visible page with tabs(stato); stato must be a valid index into tabs,
    ''' and the page title is blanked each time.
    ''' </summary>
    Private Sub nuovaTab()
        Tab.TabPages.RemoveAt(0)
        Tab.TabPages.Add(tabs(stato))
        ' eliminazione titolo della tab
        Tab.TabPages(0).Text = ""
    End Sub

    ''' <summary>
    ''' Probes each port, in descending name order, at 2400 baud and address 1, and stops at the
    ''' first port that answers; every path leaves the status at not connected and returns False.
    ''' </summary>
    Private Function ricercaOffline() As Boolean
        Dim coms() As String = mCom.Get_Serial()
        Array.Sort(coms)
        System.Array.Reverse(coms)
        If coms.Length > 0 Then
            For i As Integer = 0 To coms.Length - 1
                If checkConnected(coms(i), 2400, 0, 1) Then
                    txtStato.Text = My.Resources.StNonConnesso
                    Return False
                End If
            Next
        End If
        txtStato.Text = My.Resources.StNonConnesso
        Return False
    End Function

    ''' <summary>
    ''' Starts automatic search: shows the search page (state 2) and disables navigation while
    ''' Timer3 runs the probes.
    ''' </summary>
    Private Sub btnRicercaAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaAut.Click
        ' inizializzazioni
        stato = 2
        nuovaTab()
        setOffline(False)
        btnIndietro.Enabled = False
        btnAvanti.Enabled = False
        pBarRicercaAut.Value = 0
        ricautAddr = 1
        ricautBaud = 0
        ricautParity = 0
        ricautComs = mCom.Get_Serial()
        Array.Sort(ricautComs)
        System.Array.Reverse(ricautComs)
        If ricautComs.Length > 0 Then
            ' avvio della ricerca
            ricautIndCom = 0
            ra_index = 0
            ra_newAddr = False
            Dim addrs As Integer
            Dim minaddr, maxaddr As String
            addrs = 0
            ' Each ra_values entry has the form "baud,field,min-max"; after the second comma, the
            ' min and max addresses are inclusive, so "…,1-5" counts 5 addresses.
            For i As Integer = 0 To ra_values.Length - 1
                Dim s As String = ra_values(i)
                s = s.Substring(s.IndexOf(",") + 1)
                s = s.Substring(s.IndexOf(",") + 1)
                minaddr = s.Substring(0, s.IndexOf("-"))
                maxaddr = s.Substring(s.IndexOf("-") + 1)
                addrs = addrs + CInt(maxaddr) - CInt(minaddr) + 1
            Next
            ' Total probes for the progress bar: with 2 ports and ranges 1-5 and 10-12 (8
            ' addresses), there are 16 probes.
            ra_total = (ricautComs.Length * addrs)
            ra_tent = 1
            Timer3.Start()
        Else
            ' No serial ports at all: go back to the connection page (state 1) without starting
            ' the timer.
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer2_action()
    End Sub

    ''' <summary>
    ''' Fast identity probe: one retry and a 300 timeout. Parameter p is not used, and the port is
    ''' always opened with no parity. Any exception counts as not found.
    ''' </summary>
    Private Function checkConnected(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean
        Try
            ' Closes first because mCom is a single shared port that the previous probe may have
            ' left open.
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If
            mCom.Serial_Open(com, baud, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, 100, IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 1
            mRtu.Timeout = 300
            mRtu.Address = addr
            Dim lettura_fw() As Int32 = mRtu.Read_Holding_Registers(0, 1)
            If lettura_fw.Length = 1 Then
                ' Register 0 identifies the instrument. The reply matches when its high byte is
                ' 89, for example 22784 (89 × 256).
                If lettura_fw(0) \ 256 = 89 Then ' se true indica che si è trovato lo strumento sul canale
                    ' The port is left open on a match; check_fw_rel closes it and reopens it with
                    ' its own settings.
                    Return True
                End If
            End If
            mCom.Serial_Close()
            Return False
        Catch ex As Exception
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the firmware value from holding register 1 into fw and accepts only values of 2690 or
    ''' more, so 2689 returns False. The port is closed on every path.
    ''' </summary>
    Private Function check_fw_rel(ByVal com As String, ByVal baud As Integer, ByVal p As Integer, ByVal addr As Integer) As Boolean
        Try
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If
            Dim parity As IO.Ports.Parity
            ' Parity code: 0 means none, 2 means even, and any other value means odd.
            If p = 0 Then
                parity = IO.Ports.Parity.None
            ElseIf p = 2 Then
                parity = IO.Ports.Parity.Even
            Else
                parity = IO.Ports.Parity.Odd
            End If
            mCom.Serial_Open(com, baud, parity, 8, IO.Ports.StopBits.One, 100, IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            ' More retries and a longer timeout than the identity scan, since the instrument is
            ' already known to be at this address.
            mRtu.nRetry = 3
            mRtu.Timeout = 800
            mRtu.Address = addr
            ' lettura fw
            Dim lettura_fw1() As Int32 = mRtu.Read_Holding_Registers(1, 1)
            If lettura_fw1.Length = 1 Then
                fw = lettura_fw1(0)
                If lettura_fw1(0) < 2690 Then
                    mCom.Serial_Close()
                    Return False
                Else
                    mCom.Serial_Close()
                    Return True
                End If
            End If
            mCom.Serial_Close()
            Return False
        Catch ex As Exception
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Backward transitions mostly undo the forward ones (13→5, 6→4, 18→16). States 10 and 11 also
    ''' stop the timers, so no tick fires on the page shown next.
    ''' </summary>
    Private Sub btnIndietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndietro.Click
        If stato = 0 Then
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True
        ElseIf stato = 1 Then
            stato = 0
            btnIndietro.Enabled = False
            btnAvanti.Enabled = True
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 3 Then
            stato = 7
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        ElseIf stato = 4 Then
            stato = 13
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 5 Then
            stato = 3
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 6 Then
            stato = 4
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 7 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 8 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            txtStato.Text = My.Resources.StNonConnesso
        ElseIf stato = 9 Then
            stato = 8
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        ElseIf stato = 10 Then
            stato = 7
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            Timer2.Stop()
            Timer3.Stop()
            Timer4.Stop()
        ElseIf stato = 11 Then
            stato = 1
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
            Timer2.Stop()
        ElseIf stato = 12 Then
            stato = 18
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 13 Then
            stato = 5
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 14 Then
            stato = 13
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
        ElseIf stato = 15 Then
            stato = 14
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 16 Then
            stato = 15
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        ElseIf stato = 17 Then
            stato = 9
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
        ElseIf stato = 18 Then
            stato = 16
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
        End If
        nuovaTab()
    End Sub

    ''' <summary>
    ''' Offline mode jumps straight to the configuration page (state 7) without any serial
    ''' connection.
    ''' </summary>
    Private Sub btnOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffline.Click
        stato = 7
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
        setOffline(True)
    End Sub

    ''' <summary>
    ''' Stores the mode in offline. Offline disables the buttons that need a live instrument (test,
    ''' load, send configuration) and keeps btnSendStrum enabled in both modes.
    ''' </summary>
    Private Sub setOffline(ByVal b As Boolean)
        offline = b
        If b Then
            btnTestCfg.Enabled = False
            btnLoadStrum.Enabled = False
            btnSendStrum.Enabled = True
            Btn_InviaCfg.Enabled = False
        Else
            Btn_InviaCfg.Enabled = True
            btnTestCfg.Enabled = True
            btnLoadStrum.Enabled = True
            btnSendStrum.Enabled = True
        End If
    End Sub
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Stopped at the start of each tick so a slow serial probe can't overlap the next tick; it
        ' restarts at the end only if the search goes on.
        Timer3.Stop()
        ' Progress is probes done over ra_total: probe 4 of 16 shows 25.
        pBarRicercaAut.Value = (ra_tent * 100) / ra_total
        ra_tent = ra_tent + 1
        Dim s As String = ra_values(ra_index)
        ' The baud field of the entry is parsed, but every probe below uses 9600 baud.
        Dim baudIndex As Integer = Int32.Parse(s.Substring(0, s.IndexOf(",")))
        s = s.Substring(s.IndexOf(",") + 1)
        If Not ra_newAddr Then
            ' The first probe of an entry starts at the low end of its "min-max" address range.
            s = s.Substring(s.IndexOf(",") + 1)
            ra_addr = CInt(s.Substring(0, s.IndexOf("-")))
            ra_addr_max = CInt(s.Substring(s.IndexOf("-") + 1))
            ra_newAddr = True
        End If
        ' The instrument must pass the identity check and then the firmware check; an instrument
        ' that answers but has old firmware ends the search with an error instead of continuing.
        If checkConnected(ricautComs(ricautIndCom), 9600, 0, ra_addr) Then
            If check_fw_rel(ricautComs(ricautIndCom), 9600, 0, ra_addr) Then
                ricautAddr = ra_addr
                Timer2.Stop()
                stato = 7
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
                nuovaTab()
                showStatoConnesso()
            Else
                visualizzaMsg(My.Resources.FwError)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 1
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If
            Exit Sub
        End If
        ' Search order: every address in the current range, then the next ra_values entry, then
        ' the next port with the entries restarted from the first.
        ra_addr += 1
        If ra_addr > ra_addr_max Then
            ra_index += 1
            If ra_index = ra_values.Length Then
                ricautIndCom += 1
                ' All ports and ranges are used up without a reply, so return to the connection
                ' page.
                If ricautIndCom = ricautComs.Length Then
                    ' ritorno al collegamento configuratore zeta
                    visualizzaMsg(My.Resources.NonTrovatoZ)
                    txtStato.Text = My.Resources.StNonConnesso
                    stato = 1
                    nuovaTab()
                    btnIndietro.Enabled = True
                    btnAvanti.Enabled = False
                    Exit Sub
                End If
                ra_index = 0
            End If
            ' Makes the next tick load the min and max addresses of the new entry.
            ra_newAddr = False
        End If
        Timer3.Start()
    End Sub

    ''' <summary>
    ''' A new configuration starts from the defaults loaded from file before the state-3 page is
    ''' shown.
    ''' </summary>
    Private Sub btnNuovaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovaCfg.Click
        stato = 3
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
        loadCfgDefFromFile()
        nuovaTab()
    End Sub


    ''' <summary>
    ''' Scales by 10 per decimal and converts to Integer on return: 12.34 with 2 decimals gives
    ''' 1234. Zero or negative decimals leave the value unscaled.
    ''' </summary>
    Private Function MoltiplicaFloatToInteger(ByVal valore_attuale As Single, ByVal numero_decimali As Integer) As Integer

        For i = numero_decimali To 1 Step -1
            valore_attuale = valore_attuale * 10
        Next
        Return valore_attuale

    End Function

    ''' <summary>
    ''' Inverse of MoltiplicaFloatToInteger: 1234 with 2 decimals gives 12.34.
    ''' </summary>
    Private Function DividiIntegerToFloat(ByVal valore_attuale As Integer, ByVal numero_decimali As Integer) As Single

        Dim valore_conversione As Single = valore_attuale
        While numero_decimali <> 0
            valore_conversione = valore_conversione / 10
            numero_decimali = numero_decimali - 1
        End While
        Return valore_conversione

    End Function

    Private Sub btnSaveCfgFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCfgFile.Click
        Try
            Dim fd As SaveFileDialog = New SaveFileDialog
            fd.Title = My.Resources.SelSaveFile
            fd.InitialDirectory = wkdir
            fd.Filter = "(*.z113) | *.z113"
            If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim fileSel As String = fd.FileName
                ' Deleting and recreating the file empty means only the keys written below appear
                ' in it, with nothing left from an earlier save.
                If System.IO.File.Exists(fileSel) Then
                    System.IO.File.Delete(fileSel)
                End If
                System.IO.File.Create(fileSel).Close()
                ' Each combo box must have a selection, since encodeCmb indexes Items with
                ' SelectedIndex; the exception from an empty one is caught below and reported.
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyInputType, encodeCmb(CmbBoxInputType))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyAbilitazioneGiuntoFreddo, encodeCmb(ComboBox_ColdJunction))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyFiltraggio, TrackBar_Filtraggio.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyReiezione, encodeCmb(ComboBox_Reiezione))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyAbilitazioneBurn, encodeCmb(ComboBox_BurnAttivo))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyBurnAction, encodeCmb(ComboBoxComportamentoBurn))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyAlarm1Type, encodeCmb(ComboBoxAlarmType1))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyOutput1Type, encodeCmb(ComboBoxOutType1))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyAlarm2Type, encodeCmb(ComboBoxAlarmType2))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyOutput2Type, encodeCmb(ComboBoxOutType2))

                ' Numeric values are written as their decimal value, with no scaling.
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyHyst1, NumericUpDownIsteresi1.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyHyst2, NumericUpDownIsteresi2.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyThresholdHigh1, NumericUpDownSogliaHigh1.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyThresholdHigh2, NumericUpDownSogliaHigh2.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyThresholdLow1, NumericUpDownSogliaLow1.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyThresholdLow2, NumericUpDownSogliaLow2.Value)

                clsINI.INI_SCRIVI(fileSel, sezMain, KeyShootDelay1, NumericUpDownDelayShoot1.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyShootDelay2, NumericUpDownDelayShoot2.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyRecoveryDelay1, NumericUpDownDelayRecovery1.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyRecoveryDelay2, NumericUpDownDelayRecovery2.Value)

                clsINI.INI_SCRIVI(fileSel, sezMain, KeyRangeStart, NumericUpDownStartInputValue.Value)
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyRangeStop, NumericUpDownStopInputValue.Value)

                clsINI.INI_SCRIVI(fileSel, sezMain, KeyAbilitazioneFailRange, encodeCmb(ComboBoxFail))
                clsINI.INI_SCRIVI(fileSel, sezMain, KeyFailRangeAction, encodeCmb(ComboBoxComportamentoFail))
            End If
        Catch ex As Exception
            visualizzaMsgErrore(My.Resources.ErrSaveFile, ex)
        End Try
        ' codice per il salvataggio di un cfg in formato ini
    End Sub
    'Chiamata prima dell'INI_SCRIVI()
    Private Function encodeCmb(ByRef c As System.Windows.Forms.ComboBox) As String
        ' Stores the item text and its index, for example "Pt100,2", so decodeCmb can restore the
        ' selection by index.
        Return c.Items(c.SelectedIndex) & "," & String.Format("{0}", c.SelectedIndex)
    End Function
    'Chiamata dopo l'INI_LEGGI()
    Private Sub decodeCmb(ByRef c As System.Windows.Forms.ComboBox, ByVal s As String)
        Dim subStr As String
        ' Only the part after the first comma is used and converted to the index, so "Pt100,2"
        ' selects index 2 and the stored text is ignored.
        subStr = s.Substring(s.IndexOf(",") + 1)
        c.SelectedIndex = subStr
    End Sub

End Class
