''' <summary>
''' A Windows form that builds an Italian bank account's CIN check letter, BBAN and IBAN from the
''' bank code (ABI), branch code (CAB) and account number typed in by the user. The click handler
''' first checks that no field is empty, then normalizes each field and writes the cleaned value
''' back to its text box. It then chains the calculations: CIN from the three fields, BBAN from CIN
''' plus fields, IBAN from BBAN. Every result goes into the list view. The IBAN check digits come
''' from BigMod, a digit-by-digit remainder over a numeric string too long for any integer type.
''' </summary>
Public Class frmMain


    ' la funzione che entra in azione alla pressione del pulsante calcola
    Private Sub btnCalcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcola.Click
        '
        ' principale funzione del programma, controlli su input, normalizzazione e chiamate
        ' alle funzioni di calcolo
        '
        If txtAbi.Text = "" Then
            ' Only the first empty field is reported and focused, and nothing is calculated until
            ' all three are filled.
            MessageBox.Show("Non è stato compilato il campo """ & "ABI" & """ che identifica l'istituto bancario.", "Attenzione!")
            txtAbi.Focus()
        ElseIf txtCab.Text = "" Then
            MessageBox.Show("Non è stato compilato il campo """ & "CAB" & """ che identifica lo sportello.", "Attenzione!")
            txtCab.Focus()
        ElseIf txtCc.Text = "" Then
            MessageBox.Show("Non è stato compilato il campo """ & "C/C" & """ che identifica il numero del conto corrente.", "Attenzione!")
            txtCc.Focus()
        Else
            Dim Cin As String
            Dim Bban As String
            Dim Iban As String

            ' The wait cursor is shown for the whole calculation and reset to the default at the
            ' end of this branch.
            Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' normalizzo gli input
            txtAbi.Text = Normalizza(txtAbi.Text, 5, "0123456789")
            ' The normalized values replace the user's input, so the list view and all later
            ' calculations use the padded, filtered form.
            txtCab.Text = Normalizza(txtCab.Text, 5, "0123456789")
            ' Upper-casing comes first because the filter accepts only capital letters, so
            ' lowercase letters in the account would otherwise be dropped.
            txtCc.Text = Normalizza(UCase(txtCc.Text), 12, "0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ")

            ' calcolo dei 3 valori
            Cin = CalcolaCin(txtAbi.Text, txtCab.Text, txtCc.Text)
            Bban = CalcolaBban(Cin, txtAbi.Text, txtCab.Text, txtCc.Text)
            Iban = CalcolaIban("IT", Bban)

            'visualizzo il risultato nella lista dei risultati
            With lvRisultato.Items
                ' Clearing first means repeated clicks replace the rows instead of appending to
                ' them.
                .Clear()
                .Add("ABI").SubItems.Add(txtAbi.Text)
                .Add("CAB").SubItems.Add(txtCab.Text)
                .Add("C/C").SubItems.Add(txtCc.Text)
                .Add("CIN").SubItems.Add(Cin)
                .Add("BBAN").SubItems.Add(Bban)
                .Add("IBAN").SubItems.Add(Iban)
            End With
            txtAbi.Focus()

            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Drops every character not found in validi, then left-pads with zeros to exactly lunghezza
    ''' characters.
    ''' </summary>
    Private Function Normalizza(ByVal cosa As String, ByVal lunghezza As Integer, ByVal validi As String) As String
        '
        ' pulisce i valori inseriti dall'utente lasciando solo i caratteri validi
        '
        Dim i As Integer
        Dim testo As String

        testo = ""

        For i = 1 To cosa.Length
            If InStr(1, validi, Mid(cosa, i, 1)) > 0 Then
                testo = testo & Mid(cosa, i, 1)
            End If
        Next i

        ' Right keeps the last lunghezza characters: "12-34" with length 5 becomes "0000" & "1234"
        ' then "01234", while "1234567" loses its leading digits to give "34567", and an input
        ' with no valid characters gives all zeros.
        Return Microsoft.VisualBasic.Right(StrDup(lunghezza, "0") & testo, lunghezza)
    End Function

    Private Function CalcolaCin(ByVal abi As String, ByVal cab As String, ByVal conto As String) As String
        '
        ' calcola il codice CIN partendo dal conto corrente normalizzato
        '
        Dim carattere As String
        Dim tabella1(), tabella2() As Integer
        Dim sommatoria1, posizione, i As Integer
        Dim seriale_conto As String

        tabella1 = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25}
        tabella2 = New Integer() {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}

        seriale_conto = abi & cab & conto

        sommatoria1 = 0
        For i = 1 To seriale_conto.Length
            carattere = Mid(seriale_conto, i, 1)
            ' Digits and letters share one index scale, so "0" and "A" both map to position 1;
            ' normalization ensures every character is found in one of the two strings.
            posizione = InStr(1, "0123456789", carattere)

            If posizione <= 0 Then
                posizione = InStr(1, "ABCDEFGHIJKLMNOPQRSTUVWXYZ", carattere)
            End If

            ' Positions counted from 1 alternate tables: odd positions use tabella2 and even
            ' positions use tabella1.
            sommatoria1 = sommatoria1 + IIf(i Mod 2 = 0, tabella1(posizione - 1), tabella2(posizione - 1))
        Next i

        ' The sum modulo 26 picks a letter, e.g. a sum of 27 gives 1, so Mid starts at position 2
        ' and returns "B".
        Return Mid("ABCDEFGHIJKLMNOPQRSTUVWXYZ", 1 + sommatoria1 Mod 26, 1)
    End Function

    ''' <summary>
    ''' With normalized inputs the result is 1 + 5 + 5 + 12 = 23 characters.
    ''' </summary>
    Private Function CalcolaBban(ByVal cin As String, ByVal abi As String, ByVal cab As String, ByVal conto As String) As String
        '
        ' dato il CIN calcola il BBAN
        '
        Return cin & abi & cab & conto
    End Function

    Private Function CalcolaIban(ByVal nazione As String, ByVal bban As String) As String
        '
        ' dato il BBAN calcola l'IBAN
        '
        Dim lettere As String
        Dim numerico As String
        Dim i As Integer
        Dim seriale_conto, conto_controllo As String

        lettere = "0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        'cambio le lettere in coppie di cifre (il carattere A non può due cifre, ma una coppia di cifre)
        ' ho messo un'ultima cifra fittizia (zero) per il conto di controllo
        seriale_conto = bban & nazione & "00"
        numerico = ""
        For i = 1 To seriale_conto.Length
            ' Each character becomes its index in lettere, so digits stay as they are and letters
            ' become two digits: "IT00" turns into "182900".
            numerico = numerico & (InStr(1, lettere, Mid(seriale_conto, i, 1)) - 1).ToString
        Next i

        'calcola conto_controllo
        conto_controllo = (98 - BigMod(numerico, 97)).ToString.PadLeft(2, "0"c)

        ' The check digits are 98 minus the remainder mod 97, padded to two characters, and they
        ' sit between the country code and the BBAN.
        Return nazione & conto_controllo & bban
    End Function

#Region "BigNumeri"

    ''' <summary>
    ''' The remainder stays below denominatore after every step, so 10 * risultato + 9 never
    ''' overflows Long, whatever the string length.
    ''' </summary>
    Public Function BigMod(ByVal numeratore As String, ByVal denominatore As Long) As Long
        '
        ' numeratore: big number, denominatore: intero
        '
        Dim risultato As Long = 0
        Dim i As Integer

        For i = 0 To numeratore.Length - 1
            ' For "1234" mod 97 the running remainder goes 1, 12, 26, 70.
            risultato = (10 * risultato + Long.Parse(numeratore.Substring(i, 1))) Mod denominatore
        Next i

        Return risultato
    End Function

#End Region

    Private Sub lnkW_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkW.LinkClicked
        System.Diagnostics.Process.Start("http://www.pelvotro.example")
    End Sub

    ''' <summary>
    ''' Closes the whole application, not just this form.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Application.Exit()
    End Sub

End Class
