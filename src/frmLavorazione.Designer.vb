<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLavorazione
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAlfanum = New System.Windows.Forms.TextBox()
        Me.nudNumPra = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDataScheda = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDataConsegna = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbStato = New System.Windows.Forms.ComboBox()
        Me.chkPreventivo = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAnnotazioni = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCodConto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNominativo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIndirizzo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCitta = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCellulare = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNsRif = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTarga = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtProdotto = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtModello = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTelaio = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudKm = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dtpDataAcq = New System.Windows.Forms.DateTimePicker()
        Me.chkGaranzia = New System.Windows.Forms.CheckBox()
        Me.txtRichiesta1 = New System.Windows.Forms.TextBox()
        Me.txtRichiesta2 = New System.Windows.Forms.TextBox()
        Me.txtRichiesta3 = New System.Windows.Forms.TextBox()
        Me.txtRichiesta4 = New System.Windows.Forms.TextBox()
        Me.txtRichiesta5 = New System.Windows.Forms.TextBox()
        Me.txtRichiesta6 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdSalva = New System.Windows.Forms.ToolStripButton()
        Me.cmdChiudi = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtAlfanum)
        Me.GroupBox1.Controls.Add(Me.nudNumPra)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDataScheda)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpDataConsegna)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbStato)
        Me.GroupBox1.Controls.Add(Me.chkPreventivo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtAnnotazioni)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 152)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati Scheda:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtCodConto)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtNominativo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtIndirizzo)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtCitta)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtTelefono)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtCellulare)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtNsRif)
        Me.GroupBox2.Location = New System.Drawing.Point(384, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(364, 206)
        Me.GroupBox2.TabIndex = 101
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati del cliente:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtTarga)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtProdotto)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtModello)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtTelaio)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.nudKm)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.dtpDataAcq)
        Me.GroupBox3.Controls.Add(Me.chkGaranzia)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 170)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(360, 206)
        Me.GroupBox3.TabIndex = 102
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dati del Prodotto:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtRichiesta1)
        Me.GroupBox4.Controls.Add(Me.txtRichiesta2)
        Me.GroupBox4.Controls.Add(Me.txtRichiesta3)
        Me.GroupBox4.Controls.Add(Me.txtRichiesta4)
        Me.GroupBox4.Controls.Add(Me.txtRichiesta5)
        Me.GroupBox4.Controls.Add(Me.txtRichiesta6)
        Me.GroupBox4.Location = New System.Drawing.Point(384, 224)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(364, 152)
        Me.GroupBox4.TabIndex = 103
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Richieste del cliente:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Numero:"
        '
        'txtAlfanum
        '
        Me.txtAlfanum.Location = New System.Drawing.Point(110, 19)
        Me.txtAlfanum.Name = "txtAlfanum"
        Me.txtAlfanum.Size = New System.Drawing.Size(40, 20)
        Me.txtAlfanum.TabIndex = 2
        '
        'nudNumPra
        '
        Me.nudNumPra.Location = New System.Drawing.Point(155, 19)
        Me.nudNumPra.Name = "nudNumPra"
        Me.nudNumPra.Size = New System.Drawing.Size(80, 20)
        Me.nudNumPra.TabIndex = 3
        Me.nudNumPra.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Data Scheda:"
        '
        'dtpDataScheda
        '
        Me.dtpDataScheda.Location = New System.Drawing.Point(110, 45)
        Me.dtpDataScheda.Name = "dtpDataScheda"
        Me.dtpDataScheda.Size = New System.Drawing.Size(120, 20)
        Me.dtpDataScheda.TabIndex = 5
        Me.dtpDataScheda.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Prevista Consegna:"
        '
        'dtpDataConsegna
        '
        Me.dtpDataConsegna.Location = New System.Drawing.Point(110, 71)
        Me.dtpDataConsegna.Name = "dtpDataConsegna"
        Me.dtpDataConsegna.Size = New System.Drawing.Size(120, 20)
        Me.dtpDataConsegna.TabIndex = 7
        Me.dtpDataConsegna.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDataConsegna.ShowCheckBox = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Stato:"
        '
        'cmbStato
        '
        Me.cmbStato.Location = New System.Drawing.Point(110, 97)
        Me.cmbStato.Name = "cmbStato"
        Me.cmbStato.Size = New System.Drawing.Size(120, 20)
        Me.cmbStato.TabIndex = 9
        Me.cmbStato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chkPreventivo
        '
        Me.chkPreventivo.AutoSize = True
        Me.chkPreventivo.Location = New System.Drawing.Point(250, 99)
        Me.chkPreventivo.Name = "chkPreventivo"
        Me.chkPreventivo.TabIndex = 10
        Me.chkPreventivo.Text = "Preventivo"
        Me.chkPreventivo.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Note:"
        '
        'txtAnnotazioni
        '
        Me.txtAnnotazioni.Location = New System.Drawing.Point(110, 123)
        Me.txtAnnotazioni.Name = "txtAnnotazioni"
        Me.txtAnnotazioni.Size = New System.Drawing.Size(240, 20)
        Me.txtAnnotazioni.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Codice:"
        '
        'txtCodConto
        '
        Me.txtCodConto.Location = New System.Drawing.Point(110, 19)
        Me.txtCodConto.Name = "txtCodConto"
        Me.txtCodConto.Size = New System.Drawing.Size(100, 20)
        Me.txtCodConto.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Nominativo:"
        '
        'txtNominativo
        '
        Me.txtNominativo.Location = New System.Drawing.Point(110, 45)
        Me.txtNominativo.Name = "txtNominativo"
        Me.txtNominativo.Size = New System.Drawing.Size(240, 20)
        Me.txtNominativo.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Indirizzo:"
        '
        'txtIndirizzo
        '
        Me.txtIndirizzo.Location = New System.Drawing.Point(110, 71)
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Size = New System.Drawing.Size(240, 20)
        Me.txtIndirizzo.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Città:"
        '
        'txtCitta
        '
        Me.txtCitta.Location = New System.Drawing.Point(110, 97)
        Me.txtCitta.Name = "txtCitta"
        Me.txtCitta.Size = New System.Drawing.Size(240, 20)
        Me.txtCitta.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Telefono:"
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(110, 123)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(240, 20)
        Me.txtTelefono.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Cellulare:"
        '
        'txtCellulare
        '
        Me.txtCellulare.Location = New System.Drawing.Point(110, 149)
        Me.txtCellulare.Name = "txtCellulare"
        Me.txtCellulare.Size = New System.Drawing.Size(240, 20)
        Me.txtCellulare.TabIndex = 24
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 178)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Ns. Riferimento:"
        '
        'txtNsRif
        '
        Me.txtNsRif.Location = New System.Drawing.Point(110, 175)
        Me.txtNsRif.Name = "txtNsRif"
        Me.txtNsRif.Size = New System.Drawing.Size(240, 20)
        Me.txtNsRif.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Targa:"
        '
        'txtTarga
        '
        Me.txtTarga.Location = New System.Drawing.Point(110, 19)
        Me.txtTarga.Name = "txtTarga"
        Me.txtTarga.Size = New System.Drawing.Size(120, 20)
        Me.txtTarga.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Prodotto:"
        '
        'txtProdotto
        '
        Me.txtProdotto.Location = New System.Drawing.Point(110, 45)
        Me.txtProdotto.Name = "txtProdotto"
        Me.txtProdotto.Size = New System.Drawing.Size(240, 20)
        Me.txtProdotto.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Modello:"
        '
        'txtModello
        '
        Me.txtModello.Location = New System.Drawing.Point(110, 71)
        Me.txtModello.Name = "txtModello"
        Me.txtModello.Size = New System.Drawing.Size(240, 20)
        Me.txtModello.TabIndex = 32
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Telaio:"
        '
        'txtTelaio
        '
        Me.txtTelaio.Location = New System.Drawing.Point(110, 97)
        Me.txtTelaio.Name = "txtTelaio"
        Me.txtTelaio.Size = New System.Drawing.Size(240, 20)
        Me.txtTelaio.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "Km:"
        '
        'nudKm
        '
        Me.nudKm.Location = New System.Drawing.Point(110, 123)
        Me.nudKm.Name = "nudKm"
        Me.nudKm.Size = New System.Drawing.Size(100, 20)
        Me.nudKm.TabIndex = 36
        Me.nudKm.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 152)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Data Acquisto:"
        '
        'dtpDataAcq
        '
        Me.dtpDataAcq.Location = New System.Drawing.Point(110, 149)
        Me.dtpDataAcq.Name = "dtpDataAcq"
        Me.dtpDataAcq.Size = New System.Drawing.Size(120, 20)
        Me.dtpDataAcq.TabIndex = 38
        Me.dtpDataAcq.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'chkGaranzia
        '
        Me.chkGaranzia.AutoSize = True
        Me.chkGaranzia.Location = New System.Drawing.Point(110, 178)
        Me.chkGaranzia.Name = "chkGaranzia"
        Me.chkGaranzia.TabIndex = 39
        Me.chkGaranzia.Text = "In Garanzia"
        Me.chkGaranzia.UseVisualStyleBackColor = True
        '
        'txtRichiesta1
        '
        Me.txtRichiesta1.Location = New System.Drawing.Point(10, 19)
        Me.txtRichiesta1.Name = "txtRichiesta1"
        Me.txtRichiesta1.Size = New System.Drawing.Size(344, 20)
        Me.txtRichiesta1.TabIndex = 40
        '
        'txtRichiesta2
        '
        Me.txtRichiesta2.Location = New System.Drawing.Point(10, 43)
        Me.txtRichiesta2.Name = "txtRichiesta2"
        Me.txtRichiesta2.Size = New System.Drawing.Size(344, 20)
        Me.txtRichiesta2.TabIndex = 41
        '
        'txtRichiesta3
        '
        Me.txtRichiesta3.Location = New System.Drawing.Point(10, 67)
        Me.txtRichiesta3.Name = "txtRichiesta3"
        Me.txtRichiesta3.Size = New System.Drawing.Size(344, 20)
        Me.txtRichiesta3.TabIndex = 42
        '
        'txtRichiesta4
        '
        Me.txtRichiesta4.Location = New System.Drawing.Point(10, 91)
        Me.txtRichiesta4.Name = "txtRichiesta4"
        Me.txtRichiesta4.Size = New System.Drawing.Size(344, 20)
        Me.txtRichiesta4.TabIndex = 43
        '
        'txtRichiesta5
        '
        Me.txtRichiesta5.Location = New System.Drawing.Point(10, 115)
        Me.txtRichiesta5.Name = "txtRichiesta5"
        Me.txtRichiesta5.Size = New System.Drawing.Size(344, 20)
        Me.txtRichiesta5.TabIndex = 44
        '
        'txtRichiesta6
        '
        Me.txtRichiesta6.Location = New System.Drawing.Point(10, 139)
        Me.txtRichiesta6.Name = "txtRichiesta6"
        Me.txtRichiesta6.Size = New System.Drawing.Size(344, 20)
        Me.txtRichiesta6.TabIndex = 45
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSalva, Me.cmdChiudi})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 386)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(760, 40)
        Me.ToolStrip1.TabIndex = 104
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdSalva
        '
        Me.cmdSalva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdSalva.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Size = New System.Drawing.Size(60, 37)
        Me.cmdSalva.Text = "Salva"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdChiudi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdChiudi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(60, 37)
        Me.cmdChiudi.Text = "Chiudi"
        '
        'frmLavorazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 426)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLavorazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuova Scheda Lavorazione"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtAlfanum As TextBox
    Friend WithEvents nudNumPra As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpDataScheda As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents dtpDataConsegna As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbStato As ComboBox
    Friend WithEvents chkPreventivo As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtAnnotazioni As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtCodConto As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtNominativo As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtIndirizzo As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtCitta As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtTelefono As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtCellulare As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtNsRif As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtTarga As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtProdotto As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtModello As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtTelaio As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents nudKm As NumericUpDown
    Friend WithEvents Label18 As Label
    Friend WithEvents dtpDataAcq As DateTimePicker
    Friend WithEvents chkGaranzia As CheckBox
    Friend WithEvents txtRichiesta1 As TextBox
    Friend WithEvents txtRichiesta2 As TextBox
    Friend WithEvents txtRichiesta3 As TextBox
    Friend WithEvents txtRichiesta4 As TextBox
    Friend WithEvents txtRichiesta5 As TextBox
    Friend WithEvents txtRichiesta6 As TextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents cmdSalva As ToolStripButton
    Friend WithEvents cmdChiudi As ToolStripButton
End Class
