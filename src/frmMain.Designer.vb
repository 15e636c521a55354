<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.txtAbi = New System.Windows.Forms.TextBox
        Me.txtCab = New System.Windows.Forms.TextBox
        Me.txtCc = New System.Windows.Forms.TextBox
        Me.btnCalcola = New System.Windows.Forms.Button
        Me.btnEsci = New System.Windows.Forms.Button
        Me.lblAbi = New System.Windows.Forms.Label
        Me.lblCab = New System.Windows.Forms.Label
        Me.lblCc = New System.Windows.Forms.Label
        Me.lnkW = New System.Windows.Forms.LinkLabel
        Me.lvRisultato = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'txtAbi
        '
        Me.txtAbi.Location = New System.Drawing.Point(53, 19)
        Me.txtAbi.Name = "txtAbi"
        Me.txtAbi.Size = New System.Drawing.Size(227, 20)
        Me.txtAbi.TabIndex = 0
        '
        'txtCab
        '
        Me.txtCab.Location = New System.Drawing.Point(53, 47)
        Me.txtCab.Name = "txtCab"
        Me.txtCab.Size = New System.Drawing.Size(227, 20)
        Me.txtCab.TabIndex = 1
        '
        'txtCc
        '
        Me.txtCc.Location = New System.Drawing.Point(53, 77)
        Me.txtCc.Name = "txtCc"
        Me.txtCc.Size = New System.Drawing.Size(227, 20)
        Me.txtCc.TabIndex = 2
        '
        'btnCalcola
        '
        Me.btnCalcola.Location = New System.Drawing.Point(99, 231)
        Me.btnCalcola.Name = "btnCalcola"
        Me.btnCalcola.Size = New System.Drawing.Size(86, 23)
        Me.btnCalcola.TabIndex = 3
        Me.btnCalcola.Text = "Calcola"
        Me.btnCalcola.UseVisualStyleBackColor = True
        '
        'btnEsci
        '
        Me.btnEsci.Location = New System.Drawing.Point(194, 231)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(86, 23)
        Me.btnEsci.TabIndex = 4
        Me.btnEsci.Text = "Esci"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'lblAbi
        '
        Me.lblAbi.AutoSize = True
        Me.lblAbi.Location = New System.Drawing.Point(13, 23)
        Me.lblAbi.Name = "lblAbi"
        Me.lblAbi.Size = New System.Drawing.Size(30, 13)
        Me.lblAbi.TabIndex = 5
        Me.lblAbi.Text = "ABI :"
        '
        'lblCab
        '
        Me.lblCab.AutoSize = True
        Me.lblCab.Location = New System.Drawing.Point(13, 51)
        Me.lblCab.Name = "lblCab"
        Me.lblCab.Size = New System.Drawing.Size(34, 13)
        Me.lblCab.TabIndex = 6
        Me.lblCab.Text = "CAB :"
        '
        'lblCc
        '
        Me.lblCc.AutoSize = True
        Me.lblCc.Location = New System.Drawing.Point(13, 81)
        Me.lblCc.Name = "lblCc"
        Me.lblCc.Size = New System.Drawing.Size(32, 13)
        Me.lblCc.TabIndex = 7
        Me.lblCc.Text = "C/C :"
        '
        'lnkW
        '
        Me.lnkW.AutoSize = True
        Me.lnkW.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkW.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkW.LinkColor = System.Drawing.Color.Blue
        Me.lnkW.Location = New System.Drawing.Point(14, 236)
        Me.lnkW.Name = "lnkW"
        Me.lnkW.Size = New System.Drawing.Size(77, 12)
        Me.lnkW.TabIndex = 9
        Me.lnkW.TabStop = True
        Me.lnkW.Text = "PELVOTRO.example"
        Me.lnkW.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lvRisultato
        '
        Me.lvRisultato.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvRisultato.FullRowSelect = True
        Me.lvRisultato.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvRisultato.Location = New System.Drawing.Point(12, 103)
        Me.lvRisultato.MultiSelect = False
        Me.lvRisultato.Name = "lvRisultato"
        Me.lvRisultato.Size = New System.Drawing.Size(268, 122)
        Me.lvRisultato.TabIndex = 10
        Me.lvRisultato.UseCompatibleStateImageBehavior = False
        Me.lvRisultato.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Proprietà"
        Me.ColumnHeader1.Width = 64
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Valore"
        Me.ColumnHeader2.Width = 200
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.lvRisultato)
        Me.Controls.Add(Me.lnkW)
        Me.Controls.Add(Me.lblCc)
        Me.Controls.Add(Me.lblCab)
        Me.Controls.Add(Me.lblAbi)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnCalcola)
        Me.Controls.Add(Me.txtCc)
        Me.Controls.Add(Me.txtCab)
        Me.Controls.Add(Me.txtAbi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calcolo del CIN"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAbi As System.Windows.Forms.TextBox
    Friend WithEvents txtCab As System.Windows.Forms.TextBox
    Friend WithEvents txtCc As System.Windows.Forms.TextBox
    Friend WithEvents btnCalcola As System.Windows.Forms.Button
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents lblAbi As System.Windows.Forms.Label
    Friend WithEvents lblCab As System.Windows.Forms.Label
    Friend WithEvents lblCc As System.Windows.Forms.Label
    Friend WithEvents lnkW As System.Windows.Forms.LinkLabel
    Friend WithEvents lvRisultato As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

End Class
