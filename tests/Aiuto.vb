<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the wizard as a user would: shows it, pumps its messages, answers its dialogs.</summary>
Module Aiuto

    ''' <summary>The wizard as the program creates it, shown on page 0.</summary>
    Function Avvia() As Procedura_guidata
        Procedura_guidata.default_ini = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Procedura_guidata).Assembly.Location), "default.z113")
        Dim f As New Procedura_guidata()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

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

    ''' <summary>
    ''' While it lives, answers each message box that opens with the next answer (OK when True,
    ''' Cancel when False, OK once the answers run out) and keeps its text in Messaggi.
    ''' </summary>
    Class Risponditore
        Implements IDisposable

        Public ReadOnly Messaggi As New List(Of String)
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
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            orologio.Dispose()
        End Sub
    End Class

End Module
