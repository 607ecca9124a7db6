Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox38 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox39 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox40 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox41 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox42 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox43 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox44 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox45 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox46 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox47 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox48 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox49 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox50 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox51 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox52 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox53 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox54 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox55 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox56 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox57 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox22 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox58 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox59 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox60 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox61 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox62 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox63 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox64 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox25 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox65 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox66 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox67 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox68 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox26 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox69 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox70 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox71 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox27 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox72 As System.Windows.Forms.RichTextBox
    Friend WithEvents ComboBox28 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox73 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox74 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox25 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnIndietro As System.Windows.Forms.Button
    Friend WithEvents btnAvanti As System.Windows.Forms.Button
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents txtStato As System.Windows.Forms.TextBox
    Friend WithEvents LinguaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonHome As System.Windows.Forms.Button
    Friend WithEvents ControllaAggiornamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage13 As Controlli.DratefenTabPage
    Friend WithEvents TabPage14 As Controlli.DratefenTabPage
    Friend WithEvents TabPage15 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox17 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox18 As Controlli.DratefenGroupBox
    Friend WithEvents TabPage16 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox19 As Controlli.DratefenGroupBox
    Friend WithEvents TabPage17 As Controlli.DratefenTabPage
    Friend WithEvents TrackBar1 As Controlli.DratefenTrackBar
    Friend WithEvents TabPage18 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox20 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox21 As Controlli.DratefenGroupBox
    Friend WithEvents TabPage19 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox22 As Controlli.DratefenGroupBox
    Friend WithEvents TabPage20 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox23 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox24 As Controlli.DratefenGroupBox
    Friend WithEvents TrackBar2 As Controlli.DratefenTrackBar
    Friend WithEvents TabPage21 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox25 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox26 As Controlli.DratefenGroupBox
    Friend WithEvents TabPage22 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox27 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox28 As Controlli.DratefenGroupBox
    Friend WithEvents TabPage23 As Controlli.DratefenTabPage
    Friend WithEvents GroupBox29 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox30 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox31 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox32 As Controlli.DratefenGroupBox
    Friend WithEvents GroupBox33 As Controlli.DratefenGroupBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinguaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformazioniToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControllaAggiornamentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumericUpDown16 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown17 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown19 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown23 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown24 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown25 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown26 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown27 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown28 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown29 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown30 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown31 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label208 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As Controlli.DratefenTabPage
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As Controlli.DratefenTabPage
    Friend WithEvents TabPage8 As Controlli.DratefenTabPage
    Friend WithEvents TabPage6 As Controlli.DratefenTabPage
    Friend WithEvents TabPage5 As Controlli.DratefenTabPage
    Friend WithEvents TabPage7 As Controlli.DratefenTabPage
    Friend WithEvents TabPage1 As Controlli.DratefenTabPage
    Friend WithEvents TabPage33 As Controlli.DratefenTabPage
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents TabPage29 As Controlli.DratefenTabPage
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSendStrum As System.Windows.Forms.Button
    Friend WithEvents btnChangeCfg As System.Windows.Forms.Button
    Friend WithEvents TabPage28 As Controlli.DratefenTabPage
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents pBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnLoadStrum As System.Windows.Forms.Button
    Friend WithEvents btnLoadFile As System.Windows.Forms.Button
    Friend WithEvents TabPage27 As Controlli.DratefenTabPage
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnTestCfg As System.Windows.Forms.Button
    Friend WithEvents btnModCfg As System.Windows.Forms.Button
    Friend WithEvents btnNuovaCfg As System.Windows.Forms.Button
    Friend WithEvents TabPage26 As Controlli.DratefenTabPage
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Btn_InviaCfg As System.Windows.Forms.Button
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents ButtonTornaMenuCfg As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnSaveCfgFile As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As Controlli.DratefenTabPage
    Friend WithEvents TabPage3 As Controlli.DratefenTabPage
    Friend WithEvents TabPage2 As Controlli.DratefenTabPage
    Friend WithEvents GroupBoxIngresso1 As Controlli.DratefenGroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbBoxInputType As System.Windows.Forms.ComboBox
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents TabPage31 As Controlli.DratefenTabPage
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents btnStopRicAut As System.Windows.Forms.Button
    Friend WithEvents pBarRicercaAut As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPage30 As Controlli.DratefenTabPage
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnOffline As System.Windows.Forms.Button
    Friend WithEvents btnRicercaAut As System.Windows.Forms.Button
    Friend WithEvents TabPage35 As Controlli.DratefenTabPage
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label_version As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Tab As Controlli.DratefenTabControl
    Friend WithEvents TabPage11 As Controlli.DratefenTabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage24 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_BurnAttivo As System.Windows.Forms.ComboBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUscita1 As Controlli.DratefenGroupBox
    Friend WithEvents LabelIsteresi1 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_Filtraggio As System.Windows.Forms.TrackBar
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Reiezione As System.Windows.Forms.ComboBox
    Friend WithEvents DratefenGroupBox_TC_CJ As Controlli.DratefenGroupBox
    Friend WithEvents ComboBox_ColdJunction As System.Windows.Forms.ComboBox
    Friend WithEvents Label_GiuntoFreddo_CorrenteAttiva As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBurn As Controlli.DratefenGroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown20 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label_Filtraggio As System.Windows.Forms.Label
    Friend WithEvents gbTestConf1 As Controlli.DratefenGroupBox
    Friend WithEvents PictureBoxErroreNTC As System.Windows.Forms.PictureBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxErroreEeeprom As System.Windows.Forms.PictureBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxErroreBurn As System.Windows.Forms.PictureBox
    Friend WithEvents tbMisuraScalata4 As System.Windows.Forms.TextBox
    Friend WithEvents Label_MisuraScalata4 As System.Windows.Forms.Label
    Friend WithEvents tbMisuraScalata3 As System.Windows.Forms.TextBox
    Friend WithEvents Label_MisuraScalata3 As System.Windows.Forms.Label
    Friend WithEvents tbMisuraScalata2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_MisuraScalata2 As System.Windows.Forms.Label
    Friend WithEvents tbMisuraScalata1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbTipoIngresso As System.Windows.Forms.TextBox
    Friend WithEvents Label_MisuraScalata1 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents picLedErroreRangeUP As System.Windows.Forms.PictureBox
    Friend WithEvents pBarReading As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBoxAllarme1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSogliaLow1 As System.Windows.Forms.Label
    Friend WithEvents LabelSogliaHigh1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxComportamentoBurn As System.Windows.Forms.ComboBox
    Friend WithEvents Label_VienePortatoA As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUscita2 As Controlli.DratefenGroupBox
    Friend WithEvents LabelSogliaLow2 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents LabelSogliaHigh2 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents LabelIsteresi2 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAlarmType1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelValoreSogliaLow1 As System.Windows.Forms.Label
    Friend WithEvents LabelValoreSogliaHigh1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSogliaLow1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSogliaHigh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownIsteresi1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxOutType1 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownSogliaLow2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownSogliaHigh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownIsteresi2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxOutType2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxAlarmType2 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownDelayRecovery1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownDelayShoot1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownDelayRecovery2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownDelayShoot2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownStartInputValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownStopInputValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxComportamentoFail As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxFail As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBoxAllarme2 As System.Windows.Forms.PictureBox
    Friend WithEvents picLedErroreRangeDOWN As System.Windows.Forms.PictureBox
    Friend WithEvents LabelValoreIsteresi1 As System.Windows.Forms.Label
    Friend WithEvents LabelValoreSogliaLow2 As System.Windows.Forms.Label
    Friend WithEvents LabelValoreSogliaHigh2 As System.Windows.Forms.Label
    Friend WithEvents LabelValoreIsteresi2 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAnalisiRange As Controlli.DratefenGroupBox
    Friend WithEvents LabelValoreMinInput As System.Windows.Forms.Label
    Friend WithEvents LabelValoreMaxInput As System.Windows.Forms.Label

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, so it is checked before
        ' use.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in every case, including when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllaAggiornamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tab = New Controlli.DratefenTabControl()
        Me.TabPage11 = New Controlli.DratefenTabPage()
        Me.TabPage35 = New Controlli.DratefenTabPage()
        Me.TabPage30 = New Controlli.DratefenTabPage()
        Me.TabPage31 = New Controlli.DratefenTabPage()
        Me.TabPage2 = New Controlli.DratefenTabPage()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New Controlli.DratefenTabPage()
        Me.TabPage26 = New Controlli.DratefenTabPage()
        Me.TabPage27 = New Controlli.DratefenTabPage()
        Me.TabPage28 = New Controlli.DratefenTabPage()
        Me.TabPage3 = New Controlli.DratefenTabPage()
        Me.TabPage24 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New Controlli.DratefenTabPage()
        Me.TabPage5 = New Controlli.DratefenTabPage()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.txtStato = New System.Windows.Forms.TextBox()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label_version = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.btnStopRicAut = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbBoxInputType = New System.Windows.Forms.ComboBox()
        Me.DratefenGroupBox_TC_CJ = New Controlli.DratefenGroupBox()
        Me.Label_GiuntoFreddo_CorrenteAttiva = New System.Windows.Forms.Label()
        Me.ComboBox_ColdJunction = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TrackBar_Filtraggio = New System.Windows.Forms.TrackBar()
        Me.Label_Filtraggio = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.ComboBox_Reiezione = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox_BurnAttivo = New System.Windows.Forms.ComboBox()
        Me.GroupBoxBurn = New Controlli.DratefenGroupBox()
        Me.Label_VienePortatoA = New System.Windows.Forms.Label()
        Me.ComboBoxComportamentoBurn = New System.Windows.Forms.ComboBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.ComboBoxFail = New System.Windows.Forms.ComboBox()
        Me.GroupBoxAnalisiRange = New Controlli.DratefenGroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.NumericUpDownStartInputValue = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreMinInput = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.NumericUpDownStopInputValue = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreMaxInput = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.ComboBoxComportamentoFail = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ComboBoxAlarmType1 = New System.Windows.Forms.ComboBox()
        Me.LabelSogliaHigh1 = New System.Windows.Forms.Label()
        Me.NumericUpDownSogliaHigh1 = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreSogliaHigh1 = New System.Windows.Forms.Label()
        Me.LabelSogliaLow1 = New System.Windows.Forms.Label()
        Me.NumericUpDownSogliaLow1 = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreSogliaLow1 = New System.Windows.Forms.Label()
        Me.GroupBoxUscita1 = New Controlli.DratefenGroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ComboBoxOutType1 = New System.Windows.Forms.ComboBox()
        Me.LabelIsteresi1 = New System.Windows.Forms.Label()
        Me.NumericUpDownIsteresi1 = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreIsteresi1 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.NumericUpDownDelayShoot1 = New System.Windows.Forms.NumericUpDown()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.NumericUpDownDelayRecovery1 = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.ComboBoxAlarmType2 = New System.Windows.Forms.ComboBox()
        Me.LabelSogliaHigh2 = New System.Windows.Forms.Label()
        Me.NumericUpDownSogliaHigh2 = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreSogliaHigh2 = New System.Windows.Forms.Label()
        Me.LabelSogliaLow2 = New System.Windows.Forms.Label()
        Me.NumericUpDownSogliaLow2 = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreSogliaLow2 = New System.Windows.Forms.Label()
        Me.GroupBoxUscita2 = New Controlli.DratefenGroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.ComboBoxOutType2 = New System.Windows.Forms.ComboBox()
        Me.LabelIsteresi2 = New System.Windows.Forms.Label()
        Me.NumericUpDownIsteresi2 = New System.Windows.Forms.NumericUpDown()
        Me.LabelValoreIsteresi2 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.NumericUpDownDelayShoot2 = New System.Windows.Forms.NumericUpDown()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.NumericUpDownDelayRecovery2 = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.ButtonTornaMenuCfg = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnLoadStrum = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.btnSendStrum = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.gbTestConf1 = New Controlli.DratefenGroupBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.tbTipoIngresso = New System.Windows.Forms.TextBox()
        Me.Label_MisuraScalata1 = New System.Windows.Forms.Label()
        Me.tbMisuraScalata1 = New System.Windows.Forms.TextBox()
        Me.Label_MisuraScalata2 = New System.Windows.Forms.Label()
        Me.tbMisuraScalata2 = New System.Windows.Forms.TextBox()
        Me.Label_MisuraScalata3 = New System.Windows.Forms.Label()
        Me.tbMisuraScalata3 = New System.Windows.Forms.TextBox()
        Me.Label_MisuraScalata4 = New System.Windows.Forms.Label()
        Me.tbMisuraScalata4 = New System.Windows.Forms.TextBox()
        Me.PictureBoxErroreEeeprom = New System.Windows.Forms.PictureBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.PictureBoxErroreNTC = New System.Windows.Forms.PictureBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.PictureBoxErroreBurn = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.picLedErroreRangeUP = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picLedErroreRangeDOWN = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBoxAllarme1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBoxAllarme2 = New System.Windows.Forms.PictureBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.pBarReading = New System.Windows.Forms.ProgressBar()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.LinguaToolStripMenuItem1, Me.InformazioniToolStripMenuItem1})
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Text = "File"
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'LinguaToolStripMenuItem1
        '
        Me.LinguaToolStripMenuItem1.Text = "Language"
        '
        'InformazioniToolStripMenuItem1
        '
        Me.InformazioniToolStripMenuItem1.Text = "Info"
        Me.InformazioniToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.ControllaAggiornamentoToolStripMenuItem1})
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'ControllaAggiornamentoToolStripMenuItem1
        '
        Me.ControllaAggiornamentoToolStripMenuItem1.Text = "Check for update"
        '
        'Tab
        '
        Me.Tab.Location = New System.Drawing.Point(8, 30)
        Me.Tab.Size = New System.Drawing.Size(624, 380)
        Me.Tab.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage11, Me.TabPage35, Me.TabPage30, Me.TabPage31, Me.TabPage2, Me.TabPage12, Me.TabPage4, Me.TabPage26, Me.TabPage27, Me.TabPage28, Me.TabPage3, Me.TabPage24, Me.TabPage1, Me.TabPage5})
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label123)
        Me.TabPage11.Controls.Add(Me.Label124)
        Me.TabPage11.Controls.Add(Me.Label_version)
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me.Label13)
        Me.TabPage35.Controls.Add(Me.btnRicercaAut)
        Me.TabPage35.Controls.Add(Me.btnOffline)
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.Label102)
        Me.TabPage30.Controls.Add(Me.pBarRicercaAut)
        Me.TabPage30.Controls.Add(Me.btnStopRicAut)
        '
        'TabPage31
        '
        Me.TabPage31.Controls.Add(Me.Label8)
        Me.TabPage31.Controls.Add(Me.CmbBoxInputType)
        Me.TabPage31.Controls.Add(Me.DratefenGroupBox_TC_CJ)
        Me.TabPage31.Controls.Add(Me.Label45)
        Me.TabPage31.Controls.Add(Me.TrackBar_Filtraggio)
        Me.TabPage31.Controls.Add(Me.Label_Filtraggio)
        Me.TabPage31.Controls.Add(Me.Label56)
        Me.TabPage31.Controls.Add(Me.ComboBox_Reiezione)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.ComboBoxAlarmType2)
        Me.TabPage2.Controls.Add(Me.LabelSogliaHigh2)
        Me.TabPage2.Controls.Add(Me.NumericUpDownSogliaHigh2)
        Me.TabPage2.Controls.Add(Me.LabelValoreSogliaHigh2)
        Me.TabPage2.Controls.Add(Me.LabelSogliaLow2)
        Me.TabPage2.Controls.Add(Me.NumericUpDownSogliaLow2)
        Me.TabPage2.Controls.Add(Me.LabelValoreSogliaLow2)
        Me.TabPage2.Controls.Add(Me.GroupBoxUscita2)
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label7)
        Me.TabPage12.Controls.Add(Me.ComboBox_BurnAttivo)
        Me.TabPage12.Controls.Add(Me.GroupBoxBurn)
        Me.TabPage12.Controls.Add(Me.Label153)
        Me.TabPage12.Controls.Add(Me.ComboBoxFail)
        Me.TabPage12.Controls.Add(Me.GroupBoxAnalisiRange)
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.Btn_InviaCfg)
        Me.TabPage4.Controls.Add(Me.pBar1)
        Me.TabPage4.Controls.Add(Me.btnSaveCfgFile)
        Me.TabPage4.Controls.Add(Me.ButtonTornaMenuCfg)
        '
        'TabPage26
        '
        Me.TabPage26.Controls.Add(Me.Label6)
        Me.TabPage26.Controls.Add(Me.btnNuovaCfg)
        Me.TabPage26.Controls.Add(Me.btnModCfg)
        Me.TabPage26.Controls.Add(Me.btnTestCfg)
        '
        'TabPage27
        '
        Me.TabPage27.Controls.Add(Me.Label34)
        Me.TabPage27.Controls.Add(Me.btnLoadFile)
        Me.TabPage27.Controls.Add(Me.btnLoadStrum)
        Me.TabPage27.Controls.Add(Me.pBar2)
        '
        'TabPage28
        '
        Me.TabPage28.Controls.Add(Me.Label100)
        Me.TabPage28.Controls.Add(Me.btnSendStrum)
        Me.TabPage28.Controls.Add(Me.pBar3)
        Me.TabPage28.Controls.Add(Me.btnChangeCfg)
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.gbTestConf1)
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.TabPage5.Controls.Add(Me.ComboBoxAlarmType1)
        Me.TabPage5.Controls.Add(Me.LabelSogliaHigh1)
        Me.TabPage5.Controls.Add(Me.NumericUpDownSogliaHigh1)
        Me.TabPage5.Controls.Add(Me.LabelValoreSogliaHigh1)
        Me.TabPage5.Controls.Add(Me.LabelSogliaLow1)
        Me.TabPage5.Controls.Add(Me.NumericUpDownSogliaLow1)
        Me.TabPage5.Controls.Add(Me.LabelValoreSogliaLow1)
        Me.TabPage5.Controls.Add(Me.GroupBoxUscita1)
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(8, 420)
        Me.btnHelp.Size = New System.Drawing.Size(80, 30)
        Me.btnHelp.Text = "Help"
        '
        'ButtonHome
        '
        Me.ButtonHome.Location = New System.Drawing.Point(96, 420)
        Me.ButtonHome.Size = New System.Drawing.Size(80, 30)
        Me.ButtonHome.Text = "Home"
        '
        'txtStato
        '
        Me.txtStato.Location = New System.Drawing.Point(184, 425)
        Me.txtStato.Size = New System.Drawing.Size(264, 20)
        Me.txtStato.ReadOnly = True
        '
        'btnIndietro
        '
        Me.btnIndietro.Location = New System.Drawing.Point(456, 420)
        Me.btnIndietro.Size = New System.Drawing.Size(84, 30)
        Me.btnIndietro.Text = "< Back"
        '
        'btnAvanti
        '
        Me.btnAvanti.Location = New System.Drawing.Point(548, 420)
        Me.btnAvanti.Size = New System.Drawing.Size(84, 30)
        Me.btnAvanti.Text = "Next >"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 100
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(30, 40)
        Me.Label123.Text = "Z113 configuration wizard"
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(30, 90)
        Me.Label124.Text = "Press Next to connect to the instrument."
        Me.Label124.AutoSize = True
        '
        'Label_version
        '
        Me.Label_version.Location = New System.Drawing.Point(30, 300)
        Me.Label_version.Text = ""
        Me.Label_version.AutoSize = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(30, 40)
        Me.Label13.Text = "Search for the instrument on the serial ports, or work without it."
        Me.Label13.AutoSize = True
        '
        'btnRicercaAut
        '
        Me.btnRicercaAut.Location = New System.Drawing.Point(30, 90)
        Me.btnRicercaAut.Size = New System.Drawing.Size(200, 30)
        Me.btnRicercaAut.Text = "Automatic search"
        '
        'btnOffline
        '
        Me.btnOffline.Location = New System.Drawing.Point(30, 140)
        Me.btnOffline.Size = New System.Drawing.Size(200, 30)
        Me.btnOffline.Text = "Work offline"
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(30, 40)
        Me.Label102.Text = "Searching for the instrument..."
        Me.Label102.AutoSize = True
        '
        'pBarRicercaAut
        '
        Me.pBarRicercaAut.Location = New System.Drawing.Point(30, 90)
        Me.pBarRicercaAut.Size = New System.Drawing.Size(400, 23)
        '
        'btnStopRicAut
        '
        Me.btnStopRicAut.Location = New System.Drawing.Point(30, 140)
        Me.btnStopRicAut.Size = New System.Drawing.Size(150, 30)
        Me.btnStopRicAut.Text = "Stop"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(30, 30)
        Me.Label8.Text = "Input type"
        Me.Label8.AutoSize = True
        '
        'CmbBoxInputType
        '
        Me.CmbBoxInputType.Location = New System.Drawing.Point(200, 27)
        Me.CmbBoxInputType.Size = New System.Drawing.Size(200, 21)
        Me.CmbBoxInputType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBoxInputType.Items.AddRange(New Object() {"Current", "Voltage", "Potentiometer", "Thermocouple J", "Thermocouple K", "Thermocouple R", "Thermocouple S", "Thermocouple T", "Thermocouple B", "Thermocouple E", "Thermocouple N", "PT100 2 wires", "PT100 3 wires", "PT100 4 wires", "NI100 2 wires", "NI100 3 wires", "NI100 4 wires", "PT500 2 wires", "PT500 3 wires", "PT500 4 wires", "PT1000 2 wires", "PT1000 3 wires", "PT1000 4 wires"})
        '
        'DratefenGroupBox_TC_CJ
        '
        Me.DratefenGroupBox_TC_CJ.Location = New System.Drawing.Point(30, 70)
        Me.DratefenGroupBox_TC_CJ.Size = New System.Drawing.Size(400, 60)
        Me.DratefenGroupBox_TC_CJ.Text = "Thermocouple"
        Me.DratefenGroupBox_TC_CJ.Controls.Add(Me.Label_GiuntoFreddo_CorrenteAttiva)
        Me.DratefenGroupBox_TC_CJ.Controls.Add(Me.ComboBox_ColdJunction)
        '
        'Label_GiuntoFreddo_CorrenteAttiva
        '
        Me.Label_GiuntoFreddo_CorrenteAttiva.Location = New System.Drawing.Point(10, 25)
        Me.Label_GiuntoFreddo_CorrenteAttiva.Text = "Cold junction compensation"
        Me.Label_GiuntoFreddo_CorrenteAttiva.AutoSize = True
        '
        'ComboBox_ColdJunction
        '
        Me.ComboBox_ColdJunction.Location = New System.Drawing.Point(200, 22)
        Me.ComboBox_ColdJunction.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox_ColdJunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ColdJunction.Items.AddRange(New Object() {"Disabled", "Enabled"})
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(30, 160)
        Me.Label45.Text = "Filter"
        Me.Label45.AutoSize = True
        '
        'TrackBar_Filtraggio
        '
        Me.TrackBar_Filtraggio.Location = New System.Drawing.Point(200, 150)
        Me.TrackBar_Filtraggio.Size = New System.Drawing.Size(200, 45)
        Me.TrackBar_Filtraggio.Maximum = 10
        '
        'Label_Filtraggio
        '
        Me.Label_Filtraggio.Location = New System.Drawing.Point(410, 160)
        Me.Label_Filtraggio.Text = "0"
        Me.Label_Filtraggio.AutoSize = True
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(30, 220)
        Me.Label56.Text = "Mains rejection"
        Me.Label56.AutoSize = True
        '
        'ComboBox_Reiezione
        '
        Me.ComboBox_Reiezione.Location = New System.Drawing.Point(200, 217)
        Me.ComboBox_Reiezione.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox_Reiezione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Reiezione.Items.AddRange(New Object() {"50 Hz", "60 Hz"})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(30, 30)
        Me.Label7.Text = "Sensor break detection"
        Me.Label7.AutoSize = True
        '
        'ComboBox_BurnAttivo
        '
        Me.ComboBox_BurnAttivo.Location = New System.Drawing.Point(230, 27)
        Me.ComboBox_BurnAttivo.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox_BurnAttivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_BurnAttivo.Items.AddRange(New Object() {"Disabled", "Enabled"})
        '
        'GroupBoxBurn
        '
        Me.GroupBoxBurn.Location = New System.Drawing.Point(30, 60)
        Me.GroupBoxBurn.Size = New System.Drawing.Size(450, 60)
        Me.GroupBoxBurn.Text = "Sensor break"
        Me.GroupBoxBurn.Controls.Add(Me.Label_VienePortatoA)
        Me.GroupBoxBurn.Controls.Add(Me.ComboBoxComportamentoBurn)
        '
        'Label_VienePortatoA
        '
        Me.Label_VienePortatoA.Location = New System.Drawing.Point(10, 25)
        Me.Label_VienePortatoA.Text = "On break the output goes"
        Me.Label_VienePortatoA.AutoSize = True
        '
        'ComboBoxComportamentoBurn
        '
        Me.ComboBoxComportamentoBurn.Location = New System.Drawing.Point(200, 22)
        Me.ComboBoxComportamentoBurn.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxComportamentoBurn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxComportamentoBurn.Items.AddRange(New Object() {"Upscale", "Downscale"})
        '
        'Label153
        '
        Me.Label153.Location = New System.Drawing.Point(30, 150)
        Me.Label153.Text = "Input range check"
        Me.Label153.AutoSize = True
        '
        'ComboBoxFail
        '
        Me.ComboBoxFail.Location = New System.Drawing.Point(230, 147)
        Me.ComboBoxFail.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxFail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFail.Items.AddRange(New Object() {"Disabled", "Enabled"})
        '
        'GroupBoxAnalisiRange
        '
        Me.GroupBoxAnalisiRange.Location = New System.Drawing.Point(30, 180)
        Me.GroupBoxAnalisiRange.Size = New System.Drawing.Size(450, 120)
        Me.GroupBoxAnalisiRange.Text = "Input range"
        Me.GroupBoxAnalisiRange.Controls.Add(Me.Label68)
        Me.GroupBoxAnalisiRange.Controls.Add(Me.NumericUpDownStartInputValue)
        Me.GroupBoxAnalisiRange.Controls.Add(Me.LabelValoreMinInput)
        Me.GroupBoxAnalisiRange.Controls.Add(Me.Label81)
        Me.GroupBoxAnalisiRange.Controls.Add(Me.NumericUpDownStopInputValue)
        Me.GroupBoxAnalisiRange.Controls.Add(Me.LabelValoreMaxInput)
        Me.GroupBoxAnalisiRange.Controls.Add(Me.Label92)
        Me.GroupBoxAnalisiRange.Controls.Add(Me.ComboBoxComportamentoFail)
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(10, 25)
        Me.Label68.Text = "Start"
        Me.Label68.AutoSize = True
        '
        'NumericUpDownStartInputValue
        '
        Me.NumericUpDownStartInputValue.Location = New System.Drawing.Point(200, 22)
        Me.NumericUpDownStartInputValue.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownStartInputValue.DecimalPlaces = 1
        '
        'LabelValoreMinInput
        '
        Me.LabelValoreMinInput.Location = New System.Drawing.Point(300, 25)
        Me.LabelValoreMinInput.Text = ""
        Me.LabelValoreMinInput.AutoSize = True
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(10, 55)
        Me.Label81.Text = "Stop"
        Me.Label81.AutoSize = True
        '
        'NumericUpDownStopInputValue
        '
        Me.NumericUpDownStopInputValue.Location = New System.Drawing.Point(200, 52)
        Me.NumericUpDownStopInputValue.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownStopInputValue.DecimalPlaces = 1
        '
        'LabelValoreMaxInput
        '
        Me.LabelValoreMaxInput.Location = New System.Drawing.Point(300, 55)
        Me.LabelValoreMaxInput.Text = ""
        Me.LabelValoreMaxInput.AutoSize = True
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(10, 85)
        Me.Label92.Text = "Out of range the output goes"
        Me.Label92.AutoSize = True
        '
        'ComboBoxComportamentoFail
        '
        Me.ComboBoxComportamentoFail.Location = New System.Drawing.Point(200, 82)
        Me.ComboBoxComportamentoFail.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxComportamentoFail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxComportamentoFail.Items.AddRange(New Object() {"Upscale", "Downscale"})
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(30, 30)
        Me.Label40.Text = "Alarm 1 type"
        Me.Label40.AutoSize = True
        '
        'ComboBoxAlarmType1
        '
        Me.ComboBoxAlarmType1.Location = New System.Drawing.Point(200, 27)
        Me.ComboBoxAlarmType1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxAlarmType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAlarmType1.Items.AddRange(New Object() {"High", "Low", "High and low", "None"})
        '
        'LabelSogliaHigh1
        '
        Me.LabelSogliaHigh1.Location = New System.Drawing.Point(30, 70)
        Me.LabelSogliaHigh1.Text = "High threshold"
        Me.LabelSogliaHigh1.AutoSize = True
        '
        'NumericUpDownSogliaHigh1
        '
        Me.NumericUpDownSogliaHigh1.Location = New System.Drawing.Point(200, 67)
        Me.NumericUpDownSogliaHigh1.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownSogliaHigh1.DecimalPlaces = 1
        '
        'LabelValoreSogliaHigh1
        '
        Me.LabelValoreSogliaHigh1.Location = New System.Drawing.Point(300, 70)
        Me.LabelValoreSogliaHigh1.Text = ""
        Me.LabelValoreSogliaHigh1.AutoSize = True
        '
        'LabelSogliaLow1
        '
        Me.LabelSogliaLow1.Location = New System.Drawing.Point(30, 100)
        Me.LabelSogliaLow1.Text = "Low threshold"
        Me.LabelSogliaLow1.AutoSize = True
        '
        'NumericUpDownSogliaLow1
        '
        Me.NumericUpDownSogliaLow1.Location = New System.Drawing.Point(200, 97)
        Me.NumericUpDownSogliaLow1.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownSogliaLow1.DecimalPlaces = 1
        '
        'LabelValoreSogliaLow1
        '
        Me.LabelValoreSogliaLow1.Location = New System.Drawing.Point(300, 100)
        Me.LabelValoreSogliaLow1.Text = ""
        Me.LabelValoreSogliaLow1.AutoSize = True
        '
        'GroupBoxUscita1
        '
        Me.GroupBoxUscita1.Location = New System.Drawing.Point(30, 140)
        Me.GroupBoxUscita1.Size = New System.Drawing.Size(450, 160)
        Me.GroupBoxUscita1.Text = "Output 1"
        Me.GroupBoxUscita1.Controls.Add(Me.Label47)
        Me.GroupBoxUscita1.Controls.Add(Me.ComboBoxOutType1)
        Me.GroupBoxUscita1.Controls.Add(Me.LabelIsteresi1)
        Me.GroupBoxUscita1.Controls.Add(Me.NumericUpDownIsteresi1)
        Me.GroupBoxUscita1.Controls.Add(Me.LabelValoreIsteresi1)
        Me.GroupBoxUscita1.Controls.Add(Me.Label65)
        Me.GroupBoxUscita1.Controls.Add(Me.NumericUpDownDelayShoot1)
        Me.GroupBoxUscita1.Controls.Add(Me.Label66)
        Me.GroupBoxUscita1.Controls.Add(Me.NumericUpDownDelayRecovery1)
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(10, 25)
        Me.Label47.Text = "Output type"
        Me.Label47.AutoSize = True
        '
        'ComboBoxOutType1
        '
        Me.ComboBoxOutType1.Location = New System.Drawing.Point(200, 22)
        Me.ComboBoxOutType1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxOutType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOutType1.Items.AddRange(New Object() {"Normally open", "Normally closed"})
        '
        'LabelIsteresi1
        '
        Me.LabelIsteresi1.Location = New System.Drawing.Point(10, 60)
        Me.LabelIsteresi1.Text = "Hysteresis"
        Me.LabelIsteresi1.AutoSize = True
        '
        'NumericUpDownIsteresi1
        '
        Me.NumericUpDownIsteresi1.Location = New System.Drawing.Point(200, 57)
        Me.NumericUpDownIsteresi1.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownIsteresi1.DecimalPlaces = 1
        '
        'LabelValoreIsteresi1
        '
        Me.LabelValoreIsteresi1.Location = New System.Drawing.Point(300, 60)
        Me.LabelValoreIsteresi1.Text = ""
        Me.LabelValoreIsteresi1.AutoSize = True
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(10, 90)
        Me.Label65.Text = "Trip delay (s)"
        Me.Label65.AutoSize = True
        '
        'NumericUpDownDelayShoot1
        '
        Me.NumericUpDownDelayShoot1.Location = New System.Drawing.Point(200, 87)
        Me.NumericUpDownDelayShoot1.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownDelayShoot1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(10, 120)
        Me.Label66.Text = "Recovery delay (s)"
        Me.Label66.AutoSize = True
        '
        'NumericUpDownDelayRecovery1
        '
        Me.NumericUpDownDelayRecovery1.Location = New System.Drawing.Point(200, 117)
        Me.NumericUpDownDelayRecovery1.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownDelayRecovery1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(30, 30)
        Me.Label69.Text = "Alarm 2 type"
        Me.Label69.AutoSize = True
        '
        'ComboBoxAlarmType2
        '
        Me.ComboBoxAlarmType2.Location = New System.Drawing.Point(200, 27)
        Me.ComboBoxAlarmType2.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxAlarmType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAlarmType2.Items.AddRange(New Object() {"High", "Low", "High and low", "None"})
        '
        'LabelSogliaHigh2
        '
        Me.LabelSogliaHigh2.Location = New System.Drawing.Point(30, 70)
        Me.LabelSogliaHigh2.Text = "High threshold"
        Me.LabelSogliaHigh2.AutoSize = True
        '
        'NumericUpDownSogliaHigh2
        '
        Me.NumericUpDownSogliaHigh2.Location = New System.Drawing.Point(200, 67)
        Me.NumericUpDownSogliaHigh2.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownSogliaHigh2.DecimalPlaces = 1
        '
        'LabelValoreSogliaHigh2
        '
        Me.LabelValoreSogliaHigh2.Location = New System.Drawing.Point(300, 70)
        Me.LabelValoreSogliaHigh2.Text = ""
        Me.LabelValoreSogliaHigh2.AutoSize = True
        '
        'LabelSogliaLow2
        '
        Me.LabelSogliaLow2.Location = New System.Drawing.Point(30, 100)
        Me.LabelSogliaLow2.Text = "Low threshold"
        Me.LabelSogliaLow2.AutoSize = True
        '
        'NumericUpDownSogliaLow2
        '
        Me.NumericUpDownSogliaLow2.Location = New System.Drawing.Point(200, 97)
        Me.NumericUpDownSogliaLow2.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownSogliaLow2.DecimalPlaces = 1
        '
        'LabelValoreSogliaLow2
        '
        Me.LabelValoreSogliaLow2.Location = New System.Drawing.Point(300, 100)
        Me.LabelValoreSogliaLow2.Text = ""
        Me.LabelValoreSogliaLow2.AutoSize = True
        '
        'GroupBoxUscita2
        '
        Me.GroupBoxUscita2.Location = New System.Drawing.Point(30, 140)
        Me.GroupBoxUscita2.Size = New System.Drawing.Size(450, 160)
        Me.GroupBoxUscita2.Text = "Output 2"
        Me.GroupBoxUscita2.Controls.Add(Me.Label77)
        Me.GroupBoxUscita2.Controls.Add(Me.ComboBoxOutType2)
        Me.GroupBoxUscita2.Controls.Add(Me.LabelIsteresi2)
        Me.GroupBoxUscita2.Controls.Add(Me.NumericUpDownIsteresi2)
        Me.GroupBoxUscita2.Controls.Add(Me.LabelValoreIsteresi2)
        Me.GroupBoxUscita2.Controls.Add(Me.Label79)
        Me.GroupBoxUscita2.Controls.Add(Me.NumericUpDownDelayShoot2)
        Me.GroupBoxUscita2.Controls.Add(Me.Label83)
        Me.GroupBoxUscita2.Controls.Add(Me.NumericUpDownDelayRecovery2)
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(10, 25)
        Me.Label77.Text = "Output type"
        Me.Label77.AutoSize = True
        '
        'ComboBoxOutType2
        '
        Me.ComboBoxOutType2.Location = New System.Drawing.Point(200, 22)
        Me.ComboBoxOutType2.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxOutType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOutType2.Items.AddRange(New Object() {"Normally open", "Normally closed"})
        '
        'LabelIsteresi2
        '
        Me.LabelIsteresi2.Location = New System.Drawing.Point(10, 60)
        Me.LabelIsteresi2.Text = "Hysteresis"
        Me.LabelIsteresi2.AutoSize = True
        '
        'NumericUpDownIsteresi2
        '
        Me.NumericUpDownIsteresi2.Location = New System.Drawing.Point(200, 57)
        Me.NumericUpDownIsteresi2.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownIsteresi2.DecimalPlaces = 1
        '
        'LabelValoreIsteresi2
        '
        Me.LabelValoreIsteresi2.Location = New System.Drawing.Point(300, 60)
        Me.LabelValoreIsteresi2.Text = ""
        Me.LabelValoreIsteresi2.AutoSize = True
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(10, 90)
        Me.Label79.Text = "Trip delay (s)"
        Me.Label79.AutoSize = True
        '
        'NumericUpDownDelayShoot2
        '
        Me.NumericUpDownDelayShoot2.Location = New System.Drawing.Point(200, 87)
        Me.NumericUpDownDelayShoot2.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownDelayShoot2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(10, 120)
        Me.Label83.Text = "Recovery delay (s)"
        Me.Label83.AutoSize = True
        '
        'NumericUpDownDelayRecovery2
        '
        Me.NumericUpDownDelayRecovery2.Location = New System.Drawing.Point(200, 117)
        Me.NumericUpDownDelayRecovery2.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownDelayRecovery2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(30, 30)
        Me.Label42.Text = "Send the configuration to the instrument, or save it to a file."
        Me.Label42.AutoSize = True
        '
        'Btn_InviaCfg
        '
        Me.Btn_InviaCfg.Location = New System.Drawing.Point(30, 80)
        Me.Btn_InviaCfg.Size = New System.Drawing.Size(200, 30)
        Me.Btn_InviaCfg.Text = "Send to instrument"
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(250, 84)
        Me.pBar1.Size = New System.Drawing.Size(300, 23)
        Me.pBar1.Visible = False
        '
        'btnSaveCfgFile
        '
        Me.btnSaveCfgFile.Location = New System.Drawing.Point(30, 130)
        Me.btnSaveCfgFile.Size = New System.Drawing.Size(200, 30)
        Me.btnSaveCfgFile.Text = "Save to file"
        '
        'ButtonTornaMenuCfg
        '
        Me.ButtonTornaMenuCfg.Location = New System.Drawing.Point(30, 180)
        Me.ButtonTornaMenuCfg.Size = New System.Drawing.Size(200, 30)
        Me.ButtonTornaMenuCfg.Text = "Back to menu"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(30, 30)
        Me.Label6.Text = "Choose what to do."
        Me.Label6.AutoSize = True
        '
        'btnNuovaCfg
        '
        Me.btnNuovaCfg.Location = New System.Drawing.Point(30, 80)
        Me.btnNuovaCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnNuovaCfg.Text = "New configuration"
        '
        'btnModCfg
        '
        Me.btnModCfg.Location = New System.Drawing.Point(30, 130)
        Me.btnModCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnModCfg.Text = "Modify configuration"
        '
        'btnTestCfg
        '
        Me.btnTestCfg.Location = New System.Drawing.Point(30, 180)
        Me.btnTestCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnTestCfg.Text = "Test configuration"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(30, 30)
        Me.Label34.Text = "Load the configuration to modify."
        Me.Label34.AutoSize = True
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(30, 80)
        Me.btnLoadFile.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadFile.Text = "From file"
        '
        'btnLoadStrum
        '
        Me.btnLoadStrum.Location = New System.Drawing.Point(30, 130)
        Me.btnLoadStrum.Size = New System.Drawing.Size(200, 30)
        Me.btnLoadStrum.Text = "From instrument"
        '
        'pBar2
        '
        Me.pBar2.Location = New System.Drawing.Point(250, 134)
        Me.pBar2.Size = New System.Drawing.Size(300, 23)
        Me.pBar2.Visible = False
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(30, 30)
        Me.Label100.Text = "Configuration loaded."
        Me.Label100.AutoSize = True
        '
        'btnSendStrum
        '
        Me.btnSendStrum.Location = New System.Drawing.Point(30, 80)
        Me.btnSendStrum.Size = New System.Drawing.Size(200, 30)
        Me.btnSendStrum.Text = "Send to instrument"
        '
        'pBar3
        '
        Me.pBar3.Location = New System.Drawing.Point(250, 84)
        Me.pBar3.Size = New System.Drawing.Size(300, 23)
        Me.pBar3.Visible = False
        '
        'btnChangeCfg
        '
        Me.btnChangeCfg.Location = New System.Drawing.Point(30, 130)
        Me.btnChangeCfg.Size = New System.Drawing.Size(200, 30)
        Me.btnChangeCfg.Text = "Change configuration"
        '
        'gbTestConf1
        '
        Me.gbTestConf1.Location = New System.Drawing.Point(20, 15)
        Me.gbTestConf1.Size = New System.Drawing.Size(580, 300)
        Me.gbTestConf1.Text = "Readings"
        Me.gbTestConf1.Controls.Add(Me.Label93)
        Me.gbTestConf1.Controls.Add(Me.tbTipoIngresso)
        Me.gbTestConf1.Controls.Add(Me.Label_MisuraScalata1)
        Me.gbTestConf1.Controls.Add(Me.tbMisuraScalata1)
        Me.gbTestConf1.Controls.Add(Me.Label_MisuraScalata2)
        Me.gbTestConf1.Controls.Add(Me.tbMisuraScalata2)
        Me.gbTestConf1.Controls.Add(Me.Label_MisuraScalata3)
        Me.gbTestConf1.Controls.Add(Me.tbMisuraScalata3)
        Me.gbTestConf1.Controls.Add(Me.Label_MisuraScalata4)
        Me.gbTestConf1.Controls.Add(Me.tbMisuraScalata4)
        Me.gbTestConf1.Controls.Add(Me.PictureBoxErroreEeeprom)
        Me.gbTestConf1.Controls.Add(Me.Label86)
        Me.gbTestConf1.Controls.Add(Me.PictureBoxErroreNTC)
        Me.gbTestConf1.Controls.Add(Me.Label62)
        Me.gbTestConf1.Controls.Add(Me.PictureBoxErroreBurn)
        Me.gbTestConf1.Controls.Add(Me.Label16)
        Me.gbTestConf1.Controls.Add(Me.picLedErroreRangeUP)
        Me.gbTestConf1.Controls.Add(Me.Label3)
        Me.gbTestConf1.Controls.Add(Me.picLedErroreRangeDOWN)
        Me.gbTestConf1.Controls.Add(Me.Label1)
        Me.gbTestConf1.Controls.Add(Me.PictureBoxAllarme1)
        Me.gbTestConf1.Controls.Add(Me.Label9)
        Me.gbTestConf1.Controls.Add(Me.PictureBoxAllarme2)
        Me.gbTestConf1.Controls.Add(Me.Label63)
        Me.gbTestConf1.Controls.Add(Me.pBarReading)
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(10, 28)
        Me.Label93.Text = "Input type"
        Me.Label93.AutoSize = True
        '
        'tbTipoIngresso
        '
        Me.tbTipoIngresso.Location = New System.Drawing.Point(180, 25)
        Me.tbTipoIngresso.Size = New System.Drawing.Size(150, 20)
        Me.tbTipoIngresso.ReadOnly = True
        '
        'Label_MisuraScalata1
        '
        Me.Label_MisuraScalata1.Location = New System.Drawing.Point(10, 58)
        Me.Label_MisuraScalata1.Text = ""
        Me.Label_MisuraScalata1.AutoSize = True
        '
        'tbMisuraScalata1
        '
        Me.tbMisuraScalata1.Location = New System.Drawing.Point(180, 55)
        Me.tbMisuraScalata1.Size = New System.Drawing.Size(150, 20)
        Me.tbMisuraScalata1.ReadOnly = True
        '
        'Label_MisuraScalata2
        '
        Me.Label_MisuraScalata2.Location = New System.Drawing.Point(10, 88)
        Me.Label_MisuraScalata2.Text = ""
        Me.Label_MisuraScalata2.AutoSize = True
        '
        'tbMisuraScalata2
        '
        Me.tbMisuraScalata2.Location = New System.Drawing.Point(180, 85)
        Me.tbMisuraScalata2.Size = New System.Drawing.Size(150, 20)
        Me.tbMisuraScalata2.ReadOnly = True
        '
        'Label_MisuraScalata3
        '
        Me.Label_MisuraScalata3.Location = New System.Drawing.Point(10, 118)
        Me.Label_MisuraScalata3.Text = ""
        Me.Label_MisuraScalata3.AutoSize = True
        '
        'tbMisuraScalata3
        '
        Me.tbMisuraScalata3.Location = New System.Drawing.Point(180, 115)
        Me.tbMisuraScalata3.Size = New System.Drawing.Size(150, 20)
        Me.tbMisuraScalata3.ReadOnly = True
        '
        'Label_MisuraScalata4
        '
        Me.Label_MisuraScalata4.Location = New System.Drawing.Point(10, 148)
        Me.Label_MisuraScalata4.Text = ""
        Me.Label_MisuraScalata4.AutoSize = True
        '
        'tbMisuraScalata4
        '
        Me.tbMisuraScalata4.Location = New System.Drawing.Point(180, 145)
        Me.tbMisuraScalata4.Size = New System.Drawing.Size(150, 20)
        Me.tbMisuraScalata4.ReadOnly = True
        '
        'PictureBoxErroreEeeprom
        '
        Me.PictureBoxErroreEeeprom.Location = New System.Drawing.Point(360, 28)
        Me.PictureBoxErroreEeeprom.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxErroreEeeprom.BackgroundImage = Global.EasyZ113.My.Resources.led_spento
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(385, 28)
        Me.Label86.Text = "EEPROM error"
        Me.Label86.AutoSize = True
        '
        'PictureBoxErroreNTC
        '
        Me.PictureBoxErroreNTC.Location = New System.Drawing.Point(360, 58)
        Me.PictureBoxErroreNTC.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxErroreNTC.BackgroundImage = Global.EasyZ113.My.Resources.led_spento
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(385, 58)
        Me.Label62.Text = "NTC error"
        Me.Label62.AutoSize = True
        '
        'PictureBoxErroreBurn
        '
        Me.PictureBoxErroreBurn.Location = New System.Drawing.Point(360, 88)
        Me.PictureBoxErroreBurn.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxErroreBurn.BackgroundImage = Global.EasyZ113.My.Resources.led_spento
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(385, 88)
        Me.Label16.Text = "Sensor break"
        Me.Label16.AutoSize = True
        '
        'picLedErroreRangeUP
        '
        Me.picLedErroreRangeUP.Location = New System.Drawing.Point(360, 118)
        Me.picLedErroreRangeUP.Size = New System.Drawing.Size(16, 16)
        Me.picLedErroreRangeUP.BackgroundImage = Global.EasyZ113.My.Resources.led_spento
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(385, 118)
        Me.Label3.Text = "Over range"
        Me.Label3.AutoSize = True
        '
        'picLedErroreRangeDOWN
        '
        Me.picLedErroreRangeDOWN.Location = New System.Drawing.Point(360, 148)
        Me.picLedErroreRangeDOWN.Size = New System.Drawing.Size(16, 16)
        Me.picLedErroreRangeDOWN.BackgroundImage = Global.EasyZ113.My.Resources.led_spento
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(385, 148)
        Me.Label1.Text = "Under range"
        Me.Label1.AutoSize = True
        '
        'PictureBoxAllarme1
        '
        Me.PictureBoxAllarme1.Location = New System.Drawing.Point(360, 178)
        Me.PictureBoxAllarme1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxAllarme1.BackgroundImage = Global.EasyZ113.My.Resources.led_spento
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(385, 178)
        Me.Label9.Text = "Alarm 1"
        Me.Label9.AutoSize = True
        '
        'PictureBoxAllarme2
        '
        Me.PictureBoxAllarme2.Location = New System.Drawing.Point(360, 208)
        Me.PictureBoxAllarme2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxAllarme2.BackgroundImage = Global.EasyZ113.My.Resources.led_spento
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(385, 208)
        Me.Label63.Text = "Alarm 2"
        Me.Label63.AutoSize = True
        '
        'pBarReading
        '
        Me.pBarReading.Location = New System.Drawing.Point(10, 265)
        Me.pBarReading.Size = New System.Drawing.Size(320, 23)
        '
        'Procedura_guidata
        '
        Me.ClientSize = New System.Drawing.Size(640, 460)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.ButtonHome)
        Me.Controls.Add(Me.txtStato)
        Me.Controls.Add(Me.btnIndietro)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EasyZ113"
    End Sub

End Class
