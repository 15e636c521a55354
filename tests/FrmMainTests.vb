' I test guidano frmMain come fa una persona: riempiono i campi, premono i pulsanti e leggono
' l'elenco dei risultati e il fuoco.
Public Class FrmMainTests

    ''' <summary>
    ''' Showing the form first lets the validation move focus to a control, so the tests can read
    ''' ActiveControl; the fields are filled only after it is visible.
    ''' </summary>
    Private Shared Function Apri(ByVal abi As String, ByVal cab As String, ByVal conto As String) As frmMain
        Dim frm As New frmMain()
        frm.Show()
        frm.txtAbi.Text = abi
        frm.txtCab.Text = cab
        frm.txtCc.Text = conto
        Return frm
    End Function

    Private Shared Function Risultato(ByVal frm As frmMain) As String()
        ' Each result row becomes its label plus its second column, e.g. "ABI" and "05428" give
        ' "ABI 05428", which is the form the assertions compare against.
        Return frm.lvRisultato.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & " " & r.SubItems(1).Text).ToArray()
    End Function

    ' esegue l'azione chiudendo ogni finestra di avviso che compare; restituisce i loro titoli
    Private Shared Function Avvisi(ByVal azione As Action) As List(Of String)
        Dim titoli As New List(Of String)
        ' A modal warning blocks azione until it closes; this timer keeps ticking inside the
        ' dialog's message loop and closes every form other than frmMain, recording its title.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Takes a snapshot with ToArray, because closing a form removes
                                   ' it from OpenForms while the loop is still walking it.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If Not TypeOf f Is frmMain Then
                                           titoli.Add(f.Text)
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        azione()
        ' Disposing stops the ticks, so forms opened by later steps are not closed by this helper.
        timer.Dispose()
        Return titoli
    End Function

    <Fact>
    Public Sub Calcola_ElencaAbiCabContoCinBbanIban()
        Using frm = Apri("05428", "11101", "123456")
            frm.btnCalcola.PerformClick()
            ' The BBAN is the CIN, then ABI, CAB and the conto padded to 12 digits: "X" + "05428"
            ' + "11101" + "000000123456". The IBAN puts "IT" and the check digits "60" in front of
            ' it.
            Assert.Equal(New String() {"ABI 05428", "CAB 11101", "C/C 000000123456", "CIN X",
                                       "BBAN X0542811101000000123456", "IBAN IT60X0542811101000000123456"}, Risultato(frm))
        End Using
    End Sub

    <Theory>
    <InlineData("", "11101", "123456", "txtAbi")>
    <InlineData("05428", "", "123456", "txtCab")>
    <InlineData("05428", "11101", "", "txtCc")>
    Public Sub Calcola_CampoVuoto_AvvisaEPortaIlFuocoSulCampo(ByVal abi As String, ByVal cab As String, ByVal conto As String, ByVal vuoto As String)
        Using frm = Apri(abi, cab, conto)
            ' Each case leaves exactly one field empty, which must give a single "Attenzione!"
            ' warning, move focus to that field and produce no result rows.
            Assert.Equal(New String() {"Attenzione!"}, Avvisi(Sub() frm.btnCalcola.PerformClick()))
            Assert.Equal(vuoto, frm.ActiveControl.Name)
            Assert.Empty(frm.lvRisultato.Items)
        End Using
    End Sub

    <Fact>
    Public Sub Calcola_NormalizzaICampiPrimaDelCalcolo()
        ' solo cifre in ABI e CAB, cifre e lettere, rese maiuscole, nel C/C; zeri a sinistra e le ultime 5, 5 e 12
        Using frm = Apri("1a2-34567", "12", "ab12CD-3")
            frm.btnCalcola.PerformClick()
            ' "1a2-34567" keeps the digits "1234567", then the last 5, "34567". "12" is padded to
            ' "00012". "ab12CD-3" becomes "AB12CD3", padded to 12 characters.
            Assert.Equal(New String() {"34567", "00012", "00000AB12CD3"}, {frm.txtAbi.Text, frm.txtCab.Text, frm.txtCc.Text})
            Assert.Equal(New String() {"ABI 34567", "CAB 00012", "C/C 00000AB12CD3"}, Risultato(frm).Take(3))
        End Using
    End Sub

    <Fact>
    Public Sub Calcola_ContoConLettere()
        ' valori calcolati a mano: tabelle dei pari e dei dispari del CIN, e IBAN con resto 1 modulo 97
        Using frm = Apri("03069", "09606", "0000AB12CD34")
            frm.btnCalcola.PerformClick()
            Assert.Equal(New String() {"CIN N", "BBAN N03069096060000AB12CD34", "IBAN IT09N03069096060000AB12CD34"}, Risultato(frm).Skip(3))
        End Using
    End Sub

    <Fact>
    Public Sub Avvio_AprefrmMainEdEsciTermina()
        Dim aperta As Form = Nothing
        Dim tick As Integer = 0
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   tick += 1
                                   If tick = 1 Then
                                       aperta = Application.OpenForms(0)
                                       CType(aperta, frmMain).btnEsci.PerformClick()
                                   ElseIf tick = 30 Then
                                       aperta.Close()
                                   End If
                               End Sub
        timer.Start()
        ' Invoke blocks until the program's message loop ends. The first tick, after about 100 ms,
        ' presses Esci; tick 30, after about 3 s, closes the form only so the call returns, and
        ' the assertion then fails.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        timer.Dispose()
        Assert.IsType(Of frmMain)(aperta)
        Assert.True(tick < 30, "Esci non ha chiuso il programma")
    End Sub

End Class
