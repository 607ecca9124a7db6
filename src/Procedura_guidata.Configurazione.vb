' Fills the wizard's configuration controls (input type, cold junction, filter, rejection,
' burn-out, fail-range, two alarm/output channels with thresholds, hysteresis and delays, and the
' input range) from an INI file chosen by the user or from default_ini, or reads them from the
' instrument over Modbus holding registers 2 to 26, and writes the same controls back to those
' registers. The form controls are the only shared copy of the configuration: every loader writes
' into them and sendModbus reads from them, so register layout and bit packing in send and receive
' must stay symmetric. Each Modbus transfer closes mCom first, hands it to mRtu, and closes it
' again on success or error. Single values span two registers, high word first, through setFloat
' and getFloat. Wizard navigation always sets stato before calling nuovaTab() and then fixes the
' Back/Forward buttons.
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'carica da un file con parameteri
    Private Sub btnLoadFile_Click(sender As Object, e As EventArgs) Handles btnLoadFile.Click

        ' Any exception, including a read value that does not convert to the control's type or
        ' lies outside a NumericUpDown or TrackBar Minimum..Maximum (ArgumentOutOfRangeException),
        ' lands in the Catch; controls assigned before the failing line keep their new values and
        ' the wizard step is not changed.
        Try
            'apre una metodo di selezione di un file
            Dim open_dialog As New OpenFileDialog
            open_dialog.CheckFileExists = True
            open_dialog.Multiselect = False
            open_dialog.Title = My.Resources.SelLoadFile
            ' The dialog opens in the working folder wkdir and accepts exactly one existing file
            ' with the .z113 extension.
            open_dialog.InitialDirectory = wkdir
            open_dialog.Filter = "(*.z113) | *.z113"
            'carica il file
            If open_dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim filepath As String = open_dialog.FileName

                'carica sw1 - tipo ingresso
                decodeCmb(CmbBoxInputType, clsINI.INI_LEGGI(filepath, sezMain, KeyInputType, ""))
                ' Every key is read from section sezMain of the chosen file; combo settings go
                ' through decodeCmb, numeric ones are assigned directly and rely on implicit
                ' conversion of the returned value.
                decodeCmb(ComboBox_ColdJunction, clsINI.INI_LEGGI(filepath, sezMain, KeyAbilitazioneGiuntoFreddo, ""))
                TrackBar_Filtraggio.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyFiltraggio, "")
                decodeCmb(ComboBox_Reiezione, clsINI.INI_LEGGI(filepath, sezMain, KeyReiezione, ""))
                decodeCmb(ComboBox_BurnAttivo, clsINI.INI_LEGGI(filepath, sezMain, KeyAbilitazioneBurn, ""))
                decodeCmb(ComboBoxComportamentoBurn, clsINI.INI_LEGGI(filepath, sezMain, KeyBurnAction, ""))
                decodeCmb(ComboBoxAlarmType1, clsINI.INI_LEGGI(filepath, sezMain, KeyAlarm1Type, ""))
                decodeCmb(ComboBoxOutType1, clsINI.INI_LEGGI(filepath, sezMain, KeyOutput1Type, ""))
                decodeCmb(ComboBoxAlarmType2, clsINI.INI_LEGGI(filepath, sezMain, KeyAlarm2Type, ""))
                decodeCmb(ComboBoxOutType2, clsINI.INI_LEGGI(filepath, sezMain, KeyOutput2Type, ""))
                NumericUpDownIsteresi1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyHyst1, "")
                NumericUpDownIsteresi2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyHyst2, "")
                NumericUpDownSogliaHigh1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdHigh1, "")
                NumericUpDownSogliaLow1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdLow1, "")
                NumericUpDownSogliaHigh2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdHigh2, "")
                NumericUpDownSogliaLow2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdLow2, "")
                NumericUpDownDelayShoot1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyShootDelay1, "")
                NumericUpDownDelayShoot2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyShootDelay2, "")
                NumericUpDownDelayRecovery1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRecoveryDelay1, "")
                NumericUpDownDelayRecovery2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRecoveryDelay2, "")

                ' The range pair is restored after the alarm channels, followed by the fail-range
                ' options that act on that range.
                NumericUpDownStartInputValue.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRangeStart, "")
                NumericUpDownStopInputValue.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRangeStop, "")
                decodeCmb(ComboBoxFail, clsINI.INI_LEGGI(filepath, sezMain, KeyAbilitazioneFailRange, ""))
                decodeCmb(ComboBoxComportamentoFail, clsINI.INI_LEGGI(filepath, sezMain, KeyFailRangeAction, ""))
                ' Step 9 is the same step reached after a successful instrument read, so file load
                ' and instrument load end on the same tab with Back enabled and Forward disabled.
                stato = 9
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = False
            End If
        Catch ex As Exception
            ' Uses the file-load error text, distinct from ErrLoadFileDef used by the default
            ' loader.
            visualizzaMsgErrore(My.Resources.ErrLoadFile, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads exactly the same keys in the same order as btnLoadFile_Click, but from default_ini,
    ''' without a dialog and without changing the wizard step; a key added to one loader must be
    ''' added to the other to keep them in step.
    ''' </summary>
    Private Sub loadCfgDefFromFile()
        Try
            Dim filepath As String = default_ini                                   'azzera i parametri prima di aprire la nuova finestra
            decodeCmb(CmbBoxInputType, clsINI.INI_LEGGI(filepath, sezMain, KeyInputType, ""))
            decodeCmb(ComboBox_ColdJunction, clsINI.INI_LEGGI(filepath, sezMain, KeyAbilitazioneGiuntoFreddo, ""))
            TrackBar_Filtraggio.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyFiltraggio, "")
            decodeCmb(ComboBox_Reiezione, clsINI.INI_LEGGI(filepath, sezMain, KeyReiezione, ""))
            decodeCmb(ComboBox_BurnAttivo, clsINI.INI_LEGGI(filepath, sezMain, KeyAbilitazioneBurn, ""))
            decodeCmb(ComboBoxComportamentoBurn, clsINI.INI_LEGGI(filepath, sezMain, KeyBurnAction, ""))
            decodeCmb(ComboBoxAlarmType1, clsINI.INI_LEGGI(filepath, sezMain, KeyAlarm1Type, ""))
            decodeCmb(ComboBoxOutType1, clsINI.INI_LEGGI(filepath, sezMain, KeyOutput1Type, ""))
            decodeCmb(ComboBoxAlarmType2, clsINI.INI_LEGGI(filepath, sezMain, KeyAlarm2Type, ""))
            decodeCmb(ComboBoxOutType2, clsINI.INI_LEGGI(filepath, sezMain, KeyOutput2Type, ""))
            NumericUpDownIsteresi1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyHyst1, "")
            NumericUpDownIsteresi2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyHyst2, "")
            NumericUpDownSogliaHigh1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdHigh1, "")
            NumericUpDownSogliaLow1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdLow1, "")
            NumericUpDownSogliaHigh2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdHigh2, "")
            NumericUpDownSogliaLow2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyThresholdLow2, "")
            NumericUpDownDelayShoot1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyShootDelay1, "")
            NumericUpDownDelayShoot2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyShootDelay2, "")
            NumericUpDownDelayRecovery1.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRecoveryDelay1, "")
            NumericUpDownDelayRecovery2.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRecoveryDelay2, "")

            NumericUpDownStartInputValue.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRangeStart, "")
            NumericUpDownStopInputValue.Value = clsINI.INI_LEGGI(filepath, sezMain, KeyRangeStop, "")
            decodeCmb(ComboBoxFail, clsINI.INI_LEGGI(filepath, sezMain, KeyAbilitazioneFailRange, ""))
            decodeCmb(ComboBoxComportamentoFail, clsINI.INI_LEGGI(filepath, sezMain, KeyFailRangeAction, ""))
        Catch ex As Exception
            ' On failure the controls may be only partly reset, since values already assigned stay
            ' in place.
            visualizzaMsgErrore(My.Resources.ErrLoadFileDef, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves to step 10, keeps the window handle from GetActiveWindow and raises
    ''' TestCfg_EseguiResetZ170 before Timer4.Start(), so both are already set when the timer first
    ''' fires; this handler does no transfer itself.
    ''' </summary>
    Private Sub btnTestCfg_Click(sender As Object, e As EventArgs) Handles btnTestCfg.Click
        stato = 10
        nuovaTab()
        btnAvanti.Enabled = False
        btnIndietro.Enabled = True

        finestra_applicazione = GetActiveWindow()
        TestCfg_EseguiResetZ170 = True
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Splits a value into two 16-bit words, high word first: 70000 gives reply(ind) = 1 and
    ''' reply(ind+1) = 4464; a high word above Int32.MaxValue makes CInt throw OverflowException.
    ''' </summary>
    Private Sub setUnsignedLong(ByRef reply As Int32(), ind As Integer, v As UInt64)
        reply(ind) = CInt(v \ 65536)
        reply(ind + 1) = v Mod 65536
    End Sub

    'invio della configurazione via modbus
    'il metodo ritorna TRUE se l'invio è andato bene, false in caso di errore
    'oppure arriva gia l'errore
    Public Function sendModbus(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean
        ' Each write is checked by the length of its result: an empty array means failure,
        ' sendModbusError runs and the function returns False at once, so registers after the
        ' failing one are not written and the instrument may hold a mix of old and new values.
        Try
            'si assicura che la porta sia chiusa
            If mCom.Serial_isOpen Then
                ' Starting from a closed port keeps the Modbus layer from inheriting a port left
                ' open by an earlier transfer.
                mCom.Serial_Close()
            End If
            mRtu.Modbus_setSerial(mCom)                                              'imposta il puntatore per MODBUS alla porta seriale che deve usare
            mRtu.nRetry = 3                                                          'imposta il numero di ripetizioni lunghe
            mRtu.Timeout = 5000                                                      'imposta il timeout con un valore di lunga scadenza (5 secondi)

            'scrittura registro 2
            Dim payload(4) As Int32
            ' payload has five elements (indices 0 to 4), but each write uses only element 0, or
            ' elements 0 and 1 for two-register floats.
            pBar1.Value = 0

            ' Register 2 carries the input type index unchanged; receiveModbus assigns it straight
            ' back to SelectedIndex, so combo item order must match the instrument's codes.
            payload(0) = CmbBoxInputType.SelectedIndex
            If (mRtu.Write_Multiple_Register(2, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 7

            ' Two indices share one register, output 1 in the high byte and output 2 in the low
            ' byte: indices 2 and 1 give 2*256+1 = 513, which receiveModbus splits back with \256
            ' and And &HFF.
            payload(0) = ComboBoxOutType1.SelectedIndex * 256 + ComboBoxOutType2.SelectedIndex
            If (mRtu.Write_Multiple_Register(3, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 15

            payload(0) = 0
            ' Cold junction is sent as 0 or 1 in the high byte whatever its index, and the filter
            ' value fills the low byte: enabled with filter 5 gives 256+5 = 261.
            If ComboBox_ColdJunction.SelectedIndex <> 0 Then
                payload(0) = 1
            End If
            payload(0) *= 256
            payload(0) += TrackBar_Filtraggio.Value
            If (mRtu.Write_Multiple_Register(4, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 22

            payload(0) = ComboBox_Reiezione.SelectedIndex               'reiezione e burn
            payload(0) *= 256
            ' Low byte bits are fail 1, fail action 2, burn active 4, burn action 8, with
            ' rejection in the high byte; each of these four indices must be 0 or 1 or it spills
            ' into a neighbour bit. Example: rejection 1, burn active 1, burn action 0, fail 1,
            ' fail action 1 gives 256+4+1+2 = 263.
            payload(0) += ComboBox_BurnAttivo.SelectedIndex * 4 + ComboBoxComportamentoBurn.SelectedIndex * 8 + _
                ComboBoxFail.SelectedIndex * 1 + ComboBoxComportamentoFail.SelectedIndex * 2
            If (mRtu.Write_Multiple_Register(5, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 29

            ' Alarm types are packed like the outputs: alarm 1 high byte, alarm 2 low byte.
            payload(0) = ComboBoxAlarmType1.SelectedIndex * 256
            payload(0) += ComboBoxAlarmType2.SelectedIndex
            If (mRtu.Write_Multiple_Register(6, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 35

            ' Thresholds and hysteresis each take two registers (7, 9, 11, 13, 15, 17); the
            ' Decimal control value is narrowed to Single, so digits beyond Single precision are
            ' lost.
            setFloat(payload, 0, NumericUpDownSogliaHigh1.Value)
            If (mRtu.Write_Multiple_Register(7, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            setFloat(payload, 0, NumericUpDownSogliaLow1.Value)
            If (mRtu.Write_Multiple_Register(9, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            setFloat(payload, 0, NumericUpDownSogliaHigh2.Value)
            If (mRtu.Write_Multiple_Register(11, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            setFloat(payload, 0, NumericUpDownSogliaLow2.Value)
            If (mRtu.Write_Multiple_Register(13, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            setFloat(payload, 0, NumericUpDownIsteresi1.Value)
            If (mRtu.Write_Multiple_Register(15, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            setFloat(payload, 0, NumericUpDownIsteresi2.Value)
            If (mRtu.Write_Multiple_Register(17, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If

            ' Delays use one register each, 19 to 22; CInt rounds half to even, so 2.5 is sent as
            ' 2.
            payload(0) = CInt(NumericUpDownDelayShoot1.Value)
            If (mRtu.Write_Multiple_Register(19, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            payload(0) = CInt(NumericUpDownDelayRecovery1.Value)
            If (mRtu.Write_Multiple_Register(20, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            payload(0) = CInt(NumericUpDownDelayShoot2.Value)
            If (mRtu.Write_Multiple_Register(21, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            payload(0) = CInt(NumericUpDownDelayRecovery2.Value)
            If (mRtu.Write_Multiple_Register(22, 1, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 42

            ' Range start and stop occupy registers 23-24 and 25-26, the last configuration
            ' registers written.
            setFloat(payload, 0, NumericUpDownStartInputValue.Value)
            If (mRtu.Write_Multiple_Register(23, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            pBar1.Value = 48

            setFloat(payload, 0, NumericUpDownStopInputValue.Value)
            If (mRtu.Write_Multiple_Register(25, 2, payload)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            End If
            ' The bar is stepped from 55 to 95 with no transfer in between, then a 200 ms pause
            ' precedes the final write.
            pBar1.Value = 55
            pBar1.Value = 61
            pBar1.Value = 68
            pBar1.Value = 74
            pBar1.Value = 81
            pBar1.Value = 87
            pBar1.Value = 91
            pBar1.Value = 95
            System.Threading.Thread.Sleep(200)

            pBar1.Value = 97
            ' This last write to register 99 follows every configuration register; whatever it
            ' returns, the function goes on to report success.
            payload(0) = 49568
            mRtu.Write_Multiple_Register(99, 1, payload)       'non è importante andata a buon fine, non dovrebbe
            pBar1.Value = 100

            'termina viene determinato che l'invio è andato bene
            mCom.Serial_Close()
            ' With sh False the caller gets only the Boolean result and no message box.
            If sh Then visualizzaMsg(My.Resources.SendOk)
            Return True
        Catch ex As Exception
            ' Unlike failed writes, which pass Nothing, the exception is handed on so the error
            ' text can include it.
            sendModbusError(ex, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds a Single from two words, reply(ind) high and reply(ind+1) low, arranged
    ''' little-endian for BitConverter: 16256 (0x3F80) and 0 give bytes 00 00 80 3F, i.e. 1.0. An
    ''' empty reply yields 0; each word must be 0 to 65535 or the Byte conversion throws
    ''' OverflowException.
    ''' </summary>
    Private Function getFloat(ByRef reply As Int32(), ind As Integer) As Single
        Dim bt(3) As Byte
        If reply.Length <> 0 Then
            bt(1) = CType(reply(ind + 1) \ 256, Byte)
            bt(0) = CType(reply(ind + 1) Mod 256, Byte)
            bt(3) = CType(reply(ind + 0) \ 256, Byte)
            bt(2) = CType(reply(ind + 0) Mod 256, Byte)
            Return BitConverter.ToSingle(bt, 0)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Inverse of getFloat: 1.0 produces reply(ind) = 16256 and reply(ind+1) = 0, high word first
    ''' as the instrument registers expect.
    ''' </summary>
    Private Sub setFloat(ByRef reply As Int32(), ind As Integer, s As Single)
        Dim bt() As Byte = BitConverter.GetBytes(s)
        reply(ind + 1) = bt(1) * 256 + bt(0)
        reply(ind + 0) = bt(3) * 256 + bt(2)
    End Sub

    ''' <summary>
    ''' Closes the port whether or not it is still open, and shows SendErr only when sh is True, so
    ''' silent callers still get the port released.
    ''' </summary>
    Private Sub sendModbusError(ByRef ex As Exception, ByVal sh As Boolean)
        If mCom.Serial_isOpen Then
            mCom.Serial_Close()
        End If
        If sh Then visualizzaMsgErrore(My.Resources.SendErr, ex)
    End Sub

    ''' <summary>
    ''' Both load buttons are disabled while the read runs and are re-enabled on either outcome;
    ''' pBar2 is shown here because receiveModbus updates it directly.
    ''' </summary>
    Private Sub btnLoadStrum_Click(sender As Object, e As EventArgs) Handles btnLoadStrum.Click
        btnLoadFile.Enabled = False
        btnLoadStrum.Enabled = False
        pBar2.Value = 0
        pBar2.Visible = True
        If receiveModbus() Then
            ' Success lands on the same step 9 as a file load; failure returns to step 1 with the
            ' not-connected status text.
            stato = 9
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        Else
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If
        btnLoadFile.Enabled = True
        btnLoadStrum.Enabled = True
        pBar2.Value = 0
        pBar2.Visible = False
    End Sub

    ''' <summary>
    ''' Inverse of setUnsignedLong, high word first: 1 and 4464 give 1*65536+4464 = 70000; the
    ''' 65536L literal makes the product Long so it cannot overflow Int32.
    ''' </summary>
    Private Function getUnsignedLong(ByRef reply As Int32(), ind As Integer) As UInt64
        Return CULng(reply(ind) * 65536L + reply(ind + 1))
    End Function

    Private Function ConfigurazioneDaDipswitch(dipsw1 As Integer, dipsw2 As Integer) As Boolean
        ' True only when bits 3-7 of dipsw1 give a value from 1 to 23 and bits 0-2 of both
        ' switches are non-zero: dipsw1 = &H19 gives 3 and 1, so with dipsw2 = 1 the result is
        ' True. Masking with &HF8 keeps the "/" division a whole number.
        If (dipsw1 And &HF8) / &H8 <> 0 AndAlso (dipsw1 And &HF8) / &H8 < 24 AndAlso _
            (dipsw1 And &H7) <> 0 AndAlso (dipsw2 And &H7) <> 0 Then
            Return True
        End If
        Return False
    End Function

    'lettura della configurazione via modbus
    'il metodo ritorna TRUE se la lettura è andata bene, false in caso di errore
    'oppure arriva gia l'errore
    Private Function receiveModbus() As Boolean
        ' Same port handling as sendModbus, but with a 300 ms timeout instead of 5000, so an
        ' absent instrument fails quickly.
        Try
            'si assicura che la porta sia chiusa
            If mCom.Serial_isOpen Then
                mCom.Serial_Close()
            End If
            mRtu.Modbus_setSerial(mCom)                                             'imposta il puntatore per MODBUS alla porta seriale che deve usare
            mRtu.nRetry = 3                                                         'imposta il numero di ripetizioni lunghe
            mRtu.Timeout = 300


            Dim reply(2) As Int32
            pBar2.Value = 7
            System.Threading.Thread.Sleep(1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            pBar2.Value = 0

            ' Registers are read in the same order and layout that sendModbus writes; an empty
            ' reply aborts through rcvModbusError, leaving controls set so far with the
            ' instrument's values.
            reply = mRtu.Read_Holding_Registers(2, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            'setta il tipo di ingresso
            CmbBoxInputType.SelectedIndex = reply(0)
            pBar2.Value = 21

            reply = mRtu.Read_Holding_Registers(3, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            ' Splits the register the way sendModbus packed it; a byte beyond a combo's item count
            ' makes SelectedIndex throw, and the Catch reports it as a read error.
            ComboBoxOutType1.SelectedIndex = reply(0) \ 256
            ComboBoxOutType2.SelectedIndex = reply(0) And &HFF

            reply = mRtu.Read_Holding_Registers(4, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            ' Only 0 or 1 is stored, so the cold junction combo comes back with index 0 or 1; the
            ' filter byte must lie within the TrackBar range.
            ComboBox_ColdJunction.SelectedIndex = reply(0) \ 256
            TrackBar_Filtraggio.Value = reply(0) And &HFF
            pBar2.Value = 28

            reply = mRtu.Read_Holding_Registers(5, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            ' Decodes the bits packed by sendModbus: 263 gives rejection 1, burn active 1 (bit 4),
            ' burn action 0 (bit 8 clear), fail 1 and fail action 1.
            ComboBox_Reiezione.SelectedIndex = reply(0) \ 256
            If (reply(0) And 4) <> 0 Then
                ComboBox_BurnAttivo.SelectedIndex = 1
            Else
                ComboBox_BurnAttivo.SelectedIndex = 0
            End If
            If (reply(0) And 8) <> 0 Then
                ComboBoxComportamentoBurn.SelectedIndex = 1
            Else
                ComboBoxComportamentoBurn.SelectedIndex = 0
            End If

            If (reply(0) And 1) <> 0 Then
                ComboBoxFail.SelectedIndex = 1
            Else
                ComboBoxFail.SelectedIndex = 0
            End If
            If (reply(0) And 2) <> 0 Then
                ComboBoxComportamentoFail.SelectedIndex = 1
            Else
                ComboBoxComportamentoFail.SelectedIndex = 0
            End If

            pBar2.Value = 35

            reply = mRtu.Read_Holding_Registers(6, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            ComboBoxAlarmType1.SelectedIndex = reply(0) \ 256
            ComboBoxAlarmType2.SelectedIndex = reply(0) And &HFF


            pBar2.Value = 42
            reply = mRtu.Read_Holding_Registers(7, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            ' The Single from getFloat becomes the Decimal Value; a result outside the control's
            ' Minimum..Maximum throws and ends the read.
            NumericUpDownSogliaHigh1.Value = getFloat(reply, 0)
            pBar2.Value = 49

            reply = mRtu.Read_Holding_Registers(9, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownSogliaLow1.Value = getFloat(reply, 0)
            pBar2.Value = 56

            reply = mRtu.Read_Holding_Registers(11, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownSogliaHigh2.Value = getFloat(reply, 0)
            pBar2.Value = 63

            reply = mRtu.Read_Holding_Registers(13, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownSogliaLow2.Value = getFloat(reply, 0)
            pBar2.Value = 70

            reply = mRtu.Read_Holding_Registers(15, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownIsteresi1.Value = getFloat(reply, 0)
            pBar2.Value = 77

            reply = mRtu.Read_Holding_Registers(17, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownIsteresi2.Value = getFloat(reply, 0)

            reply = mRtu.Read_Holding_Registers(19, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            ' Delay registers are assigned unconverted, so a value outside the control range stops
            ' the read the same way.
            NumericUpDownDelayShoot1.Value = reply(0)
            reply = mRtu.Read_Holding_Registers(20, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownDelayRecovery1.Value = reply(0)
            reply = mRtu.Read_Holding_Registers(21, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownDelayShoot2.Value = reply(0)
            reply = mRtu.Read_Holding_Registers(22, 1)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownDelayRecovery2.Value = reply(0)
            pBar2.Value = 84

            reply = mRtu.Read_Holding_Registers(23, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownStartInputValue.Value = getFloat(reply, 0)
            pBar2.Value = 88

            reply = mRtu.Read_Holding_Registers(25, 2)
            If reply.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If
            NumericUpDownStopInputValue.Value = getFloat(reply, 0)
            pBar2.Value = 91
            pBar2.Value = 93
            pBar2.Value = 96
            pBar2.Value = 100

            'termina viene determinato che l'invio è andato bene
            mCom.Serial_Close()
            ' Unlike sendModbus, there is no flag to suppress the success message.
            visualizzaMsg(My.Resources.ReadOk)
            Return True
        Catch ex As Exception
            rcvModbusError(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Always shows ReadErr, with the exception when there is one or Nothing after an empty reply,
    ''' after releasing the port.
    ''' </summary>
    Private Sub rcvModbusError(ByVal ex As Exception)
        If mCom.Serial_isOpen Then
            mCom.Serial_Close()
        End If
        visualizzaMsgErrore(My.Resources.ReadErr, ex)

    End Sub

    Private Sub btnSendStrum_Click(sender As Object, e As EventArgs) Handles btnSendStrum.Click
        ' In offline mode, if ricercaOffline fails, the wizard returns to step 1 with Forward
        ' enabled, runs Timer2_action once right away and then starts Timer2, and nothing is sent.
        If offline Then
            If Not ricercaOffline() Then
                stato = 1
                txtStato.Text = My.Resources.StNonConnesso
                nuovaTab()
                btnIndietro.Enabled = False
                btnAvanti.Enabled = True
                Timer2_action()
                Timer2.Start()
                Exit Sub
            End If
        End If
        btnChangeCfg.Enabled = False
        btnSendStrum.Enabled = False
        pBar3.Value = 0
        pBar3.Visible = True
        ' The Boolean result is ignored; sendModbus already reports success or failure through its
        ' own messages because sh is True.
        sendModbus(pBar3, True)
        btnChangeCfg.Enabled = True
        btnSendStrum.Enabled = True
        pBar3.Value = 0
        pBar3.Visible = False
        ' stato is not changed here, so nuovaTab() refreshes the current step after the send.
        nuovaTab()
    End Sub

    Private Sub btnChangeCfg_Click(sender As Object, e As EventArgs) Handles btnChangeCfg.Click
        ' Step 3 leaves both navigation buttons enabled, so the user can edit the configuration
        ' and move either way.
        stato = 3
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
    End Sub
End Class
