<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the wizard as a user would: shows it, pumps its messages, answers its dialogs.</summary>
Module Aiuto

    ''' <summary>The wizard as the program creates it, shown on page 0.</summary>
    Function Avvia() As Procedura_guidata
        Procedura_guidata.default_ini = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "default.z113")
        Dim f As New Procedura_guidata()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Connects the wizard to the instrument with the automatic search: page 7.</summary>
    Sub Connetti(ByVal f As Procedura_guidata)
        f.btnAvanti.PerformClick()
        f.btnRicercaAut.PerformClick()
        Assert.True(Attendi(Function() Pagina(f) Is f.btnNuovaCfg.Parent))
    End Sub

    ''' <summary>
    ''' The instrument stand-in on the device side of the line of stubs/z113-line, with the given
    ''' register options, until disposed.
    ''' </summary>
    Class Strumento
        Implements IDisposable

        Sub New(ByVal ParamArray opzioni() As String)
            Z113.Strumento.Avvia(Environment.GetEnvironmentVariable("Z113_DEVICE"), opzioni)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Z113.Strumento.Ferma()
        End Sub
    End Class

    ''' <summary>The page the wizard shows.</summary>
    Function Pagina(ByVal f As Procedura_guidata) As TabPage
        Return f.Tab.TabPages(0)
    End Function

    ''' <summary>Pumps messages until the condition holds or the seconds pass; returns the condition.</summary>
    Function Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal secondi As Integer = 20) As Boolean
        Dim fine As Date = Now.AddSeconds(secondi)
        While Not condizione() AndAlso Now < fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return condizione()
    End Function

    ''' <summary>The 24 values of a configuration, as the controls hold them.</summary>
    Function Configurazione(ByVal f As Procedura_guidata) As String()
        Return New Object() {f.CmbBoxInputType.SelectedIndex, f.ComboBox_ColdJunction.SelectedIndex, f.TrackBar_Filtraggio.Value,
            f.ComboBox_Reiezione.SelectedIndex, f.ComboBox_BurnAttivo.SelectedIndex, f.ComboBoxComportamentoBurn.SelectedIndex,
            f.ComboBoxAlarmType1.SelectedIndex, f.ComboBoxOutType1.SelectedIndex, f.ComboBoxAlarmType2.SelectedIndex,
            f.ComboBoxOutType2.SelectedIndex, f.NumericUpDownIsteresi1.Value, f.NumericUpDownIsteresi2.Value,
            f.NumericUpDownSogliaHigh1.Value, f.NumericUpDownSogliaLow1.Value, f.NumericUpDownSogliaHigh2.Value,
            f.NumericUpDownSogliaLow2.Value, f.NumericUpDownDelayShoot1.Value, f.NumericUpDownDelayRecovery1.Value,
            f.NumericUpDownDelayShoot2.Value, f.NumericUpDownDelayRecovery2.Value, f.NumericUpDownStartInputValue.Value,
            f.NumericUpDownStopInputValue.Value, f.ComboBoxFail.SelectedIndex, f.ComboBoxComportamentoFail.SelectedIndex}.Select(Function(v) CStr(v)).ToArray()
    End Function

    ''' <summary>Sets a configuration unlike the defaults: PT100 3 wires, and every control changed.</summary>
    Sub ImpostaConfigurazione(ByVal f As Procedura_guidata)
        f.CmbBoxInputType.SelectedIndex = 12
        f.TrackBar_Filtraggio.Value = 7
        f.ComboBox_Reiezione.SelectedIndex = 1
        f.ComboBox_BurnAttivo.SelectedIndex = 0
        f.ComboBoxComportamentoBurn.SelectedIndex = 1
        f.ComboBoxAlarmType1.SelectedIndex = 2
        f.ComboBoxOutType1.SelectedIndex = 1
        f.ComboBoxAlarmType2.SelectedIndex = 3
        f.ComboBoxOutType2.SelectedIndex = 1
        f.NumericUpDownIsteresi1.Value = 3.5D
        f.NumericUpDownIsteresi2.Value = 4
        f.NumericUpDownSogliaHigh1.Value = 150.5D
        f.NumericUpDownSogliaLow1.Value = -20
        f.NumericUpDownSogliaHigh2.Value = 300
        f.NumericUpDownSogliaLow2.Value = 10
        f.NumericUpDownDelayShoot1.Value = 5
        f.NumericUpDownDelayRecovery1.Value = 6
        f.NumericUpDownDelayShoot2.Value = 7
        f.NumericUpDownDelayRecovery2.Value = 8
        f.NumericUpDownStartInputValue.Value = -50
        f.NumericUpDownStopInputValue.Value = 600
        f.ComboBoxFail.SelectedIndex = 1
        f.ComboBoxComportamentoFail.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' While it lives, answers each message box that opens with the next answer (OK when True,
    ''' Cancel when False, OK once the answers run out) and keeps its text in Messaggi; a file
    ''' dialog gets File as its file name, the language dialog the language at index Lingua, and
    ''' both are confirmed.
    ''' </summary>
    Class Risponditore
        Implements IDisposable

        Public ReadOnly Messaggi As New List(Of String)
        Public File As String
        Public Lingua As Integer
        Private ReadOnly risposte() As Boolean
        Private WithEvents orologio As New Timer With {.Interval = 50, .Enabled = True}

        Sub New(ByVal ParamArray risposte() As Boolean)
            Me.risposte = risposte
        End Sub

        Private Sub orologio_Tick(sender As Object, e As EventArgs) Handles orologio.Tick
            For Each dialogo In Application.OpenForms.OfType(Of frmVisualizzaMessaggio)().Where(Function(d) d.Visible).ToList()
                Messaggi.Add(dialogo.Controls.OfType(Of TextBox)().First().Text)
                If Messaggi.Count > risposte.Length OrElse risposte(Messaggi.Count - 1) Then
                    dialogo.AcceptButton.PerformClick()
                Else
                    dialogo.CancelButton.PerformClick()
                End If
            Next
            For Each dialogo In Application.OpenForms.OfType(Of Form)().Where(Function(d) d.Visible AndAlso d.GetType().Name = "DialogForm").ToList()
                dialogo.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = File
                dialogo.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            Next
            For Each dialogo In Application.OpenForms.OfType(Of frmSelezioneLinguaggio)().Where(Function(d) d.Visible).ToList()
                dialogo.Controls.OfType(Of ListBox)().First().SelectedIndex = Lingua
                dialogo.AcceptButton.PerformClick()
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            orologio.Dispose()
        End Sub
    End Class

End Module
