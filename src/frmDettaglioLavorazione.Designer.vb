<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDettaglioLavorazione
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDettaglioLavorazione))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.txtDataScheda = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtNumDoc = New System.Windows.Forms.TextBox()
    Me.CheckBox1 = New System.Windows.Forms.CheckBox()
    Me.txtStato = New System.Windows.Forms.TextBox()
    Me.txtDataCons = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.txtTarga = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.CheckBox2 = New System.Windows.Forms.CheckBox()
    Me.lblAuto = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtCliente = New System.Windows.Forms.TextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtCodCliente = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.txtTotale2 = New System.Windows.Forms.TextBox()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.txtPerMargine = New System.Windows.Forms.TextBox()
    Me.txtTotale = New System.Windows.Forms.TextBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.txtMargine = New System.Windows.Forms.TextBox()
    Me.txtTotCosti = New System.Windows.Forms.TextBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.CmdStmpa = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
    Me.Grid1 = New System.Windows.Forms.DataGridView()
    Me.DataRiga = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.CodArt = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Um = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.Qta = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.PrezzoUn = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.SC1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Sc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Sc3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Prezzotot = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.CostoUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.CostoTotale = New System.Windows.Forms.DataGridViewTextBoxColumn()
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'SplitContainer1
    '
    Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
    Me.SplitContainer1.Name = "SplitContainer1"
    Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
    '
    'SplitContainer1.Panel1
    '
    Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
    Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
    Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
    Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
    Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox5)
    Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
    Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip1)
    Me.SplitContainer1.Panel2.Controls.Add(Me.Grid1)
    Me.SplitContainer1.Size = New System.Drawing.Size(1330, 700)
    Me.SplitContainer1.SplitterDistance = 83
    Me.SplitContainer1.TabIndex = 0
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.Label15)
    Me.GroupBox3.Controls.Add(Me.txtDataScheda)
    Me.GroupBox3.Controls.Add(Me.Label1)
    Me.GroupBox3.Controls.Add(Me.txtNumDoc)
    Me.GroupBox3.Controls.Add(Me.CheckBox1)
    Me.GroupBox3.Controls.Add(Me.txtStato)
    Me.GroupBox3.Controls.Add(Me.txtDataCons)
    Me.GroupBox3.Controls.Add(Me.Label8)
    Me.GroupBox3.Controls.Add(Me.Label2)
    Me.GroupBox3.Location = New System.Drawing.Point(5, 8)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(412, 68)
    Me.GroupBox3.TabIndex = 104
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Dati Scheda:"
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Location = New System.Drawing.Point(6, 46)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(73, 13)
    Me.Label15.TabIndex = 101
    Me.Label15.Text = "Data Scheda:"
    '
    'txtDataScheda
    '
    Me.txtDataScheda.BackColor = System.Drawing.Color.White
    Me.txtDataScheda.Location = New System.Drawing.Point(81, 43)
    Me.txtDataScheda.Name = "txtDataScheda"
    Me.txtDataScheda.ReadOnly = True
    Me.txtDataScheda.Size = New System.Drawing.Size(80, 20)
    Me.txtDataScheda.TabIndex = 100
    Me.txtDataScheda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Location = New System.Drawing.Point(6, 23)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(58, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Num. Doc:"
    '
    'txtNumDoc
    '
    Me.txtNumDoc.BackColor = System.Drawing.Color.White
    Me.txtNumDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNumDoc.Location = New System.Drawing.Point(81, 19)
    Me.txtNumDoc.Name = "txtNumDoc"
    Me.txtNumDoc.ReadOnly = True
    Me.txtNumDoc.Size = New System.Drawing.Size(80, 21)
    Me.txtNumDoc.TabIndex = 91
    Me.txtNumDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'CheckBox1
    '
    Me.CheckBox1.AutoCheck = False
    Me.CheckBox1.AutoSize = True
    Me.CheckBox1.Location = New System.Drawing.Point(180, 21)
    Me.CheckBox1.Name = "CheckBox1"
    Me.CheckBox1.Size = New System.Drawing.Size(77, 17)
    Me.CheckBox1.TabIndex = 94
    Me.CheckBox1.Text = "Preventivo"
    Me.CheckBox1.UseVisualStyleBackColor = True
    '
    'txtStato
    '
    Me.txtStato.BackColor = System.Drawing.Color.White
    Me.txtStato.Location = New System.Drawing.Point(326, 19)
    Me.txtStato.Name = "txtStato"
    Me.txtStato.ReadOnly = True
    Me.txtStato.Size = New System.Drawing.Size(80, 20)
    Me.txtStato.TabIndex = 99
    Me.txtStato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtDataCons
    '
    Me.txtDataCons.BackColor = System.Drawing.Color.White
    Me.txtDataCons.Location = New System.Drawing.Point(326, 43)
    Me.txtDataCons.Name = "txtDataCons"
    Me.txtDataCons.ReadOnly = True
    Me.txtDataCons.Size = New System.Drawing.Size(80, 20)
    Me.txtDataCons.TabIndex = 90
    Me.txtDataCons.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(285, 22)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(35, 13)
    Me.Label8.TabIndex = 98
    Me.Label8.Text = "Stato:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.Location = New System.Drawing.Point(221, 46)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(99, 13)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Prevista Consegna:"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.txtTarga)
    Me.GroupBox2.Controls.Add(Me.Label9)
    Me.GroupBox2.Controls.Add(Me.CheckBox2)
    Me.GroupBox2.Controls.Add(Me.lblAuto)
    Me.GroupBox2.Controls.Add(Me.Label4)
    Me.GroupBox2.Location = New System.Drawing.Point(916, 8)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(409, 73)
    Me.GroupBox2.TabIndex = 103
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Dati del Prodotto:"
    '
    'txtTarga
    '
    Me.txtTarga.BackColor = System.Drawing.Color.White
    Me.txtTarga.Location = New System.Drawing.Point(247, 47)
    Me.txtTarga.Name = "txtTarga"
    Me.txtTarga.ReadOnly = True
    Me.txtTarga.Size = New System.Drawing.Size(120, 20)
    Me.txtTarga.TabIndex = 101
    Me.txtTarga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(203, 50)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(38, 13)
    Me.Label9.TabIndex = 100
    Me.Label9.Text = "Targa:"
    '
    'CheckBox2
    '
    Me.CheckBox2.AutoCheck = False
    Me.CheckBox2.AutoSize = True
    Me.CheckBox2.Location = New System.Drawing.Point(9, 48)
    Me.CheckBox2.Name = "CheckBox2"
    Me.CheckBox2.Size = New System.Drawing.Size(80, 17)
    Me.CheckBox2.TabIndex = 97
    Me.CheckBox2.Text = "In Garanzia"
    Me.CheckBox2.UseVisualStyleBackColor = True
    '
    'lblAuto
    '
    Me.lblAuto.AutoSize = True
    Me.lblAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblAuto.ForeColor = System.Drawing.Color.DarkRed
    Me.lblAuto.Location = New System.Drawing.Point(65, 15)
    Me.lblAuto.Name = "lblAuto"
    Me.lblAuto.Size = New System.Drawing.Size(45, 20)
    Me.lblAuto.TabIndex = 85
    Me.lblAuto.Text = "auto"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(6, 20)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(53, 13)
    Me.Label4.TabIndex = 92
    Me.Label4.Text = "Prodotto: "
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.txtCliente)
    Me.GroupBox1.Controls.Add(Me.Label7)
    Me.GroupBox1.Controls.Add(Me.txtCodCliente)
    Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.GroupBox1.Location = New System.Drawing.Point(423, 7)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(487, 73)
    Me.GroupBox1.TabIndex = 102
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Dati del cliente:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.Location = New System.Drawing.Point(6, 19)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(63, 13)
    Me.Label3.TabIndex = 4
    Me.Label3.Text = "Nominativo:"
    '
    'txtCliente
    '
    Me.txtCliente.BackColor = System.Drawing.Color.Khaki
    Me.txtCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtCliente.ForeColor = System.Drawing.Color.Black
    Me.txtCliente.Location = New System.Drawing.Point(6, 35)
    Me.txtCliente.Name = "txtCliente"
    Me.txtCliente.ReadOnly = True
    Me.txtCliente.Size = New System.Drawing.Size(357, 20)
    Me.txtCliente.TabIndex = 89
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(369, 19)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(43, 13)
    Me.Label7.TabIndex = 95
    Me.Label7.Text = "Codice:"
    '
    'txtCodCliente
    '
    Me.txtCodCliente.BackColor = System.Drawing.Color.White
    Me.txtCodCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtCodCliente.Location = New System.Drawing.Point(369, 33)
    Me.txtCodCliente.Name = "txtCodCliente"
    Me.txtCodCliente.ReadOnly = True
    Me.txtCodCliente.Size = New System.Drawing.Size(110, 21)
    Me.txtCodCliente.TabIndex = 96
    Me.txtCodCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(365, 22)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(0, 13)
    Me.Label5.TabIndex = 93
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(62, 239)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(40, 13)
    Me.Label11.TabIndex = 76
    Me.Label11.Text = "Totale:"
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.txtTotale2)
    Me.GroupBox5.Controls.Add(Me.Label14)
    Me.GroupBox5.Location = New System.Drawing.Point(1010, 559)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(192, 43)
    Me.GroupBox5.TabIndex = 89
    Me.GroupBox5.TabStop = False
    '
    'txtTotale2
    '
    Me.txtTotale2.BackColor = System.Drawing.Color.Khaki
    Me.txtTotale2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotale2.Location = New System.Drawing.Point(64, 17)
    Me.txtTotale2.Name = "txtTotale2"
    Me.txtTotale2.ReadOnly = True
    Me.txtTotale2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.txtTotale2.Size = New System.Drawing.Size(110, 21)
    Me.txtTotale2.TabIndex = 82
    Me.txtTotale2.Text = "0"
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.Location = New System.Drawing.Point(6, 18)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(44, 15)
    Me.Label14.TabIndex = 81
    Me.Label14.Text = "Totale:"
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.Label6)
    Me.GroupBox4.Controls.Add(Me.txtPerMargine)
    Me.GroupBox4.Controls.Add(Me.txtTotale)
    Me.GroupBox4.Controls.Add(Me.Label13)
    Me.GroupBox4.Controls.Add(Me.Label10)
    Me.GroupBox4.Controls.Add(Me.txtMargine)
    Me.GroupBox4.Controls.Add(Me.txtTotCosti)
    Me.GroupBox4.Controls.Add(Me.Label12)
    Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox4.Location = New System.Drawing.Point(393, 558)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(616, 52)
    Me.GroupBox4.TabIndex = 87
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Conto Economico"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(6, 25)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(43, 15)
    Me.Label6.TabIndex = 80
    Me.Label6.Text = "Ricavi:"
    '
    'txtPerMargine
    '
    Me.txtPerMargine.BackColor = System.Drawing.Color.PaleGreen
    Me.txtPerMargine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPerMargine.Location = New System.Drawing.Point(523, 22)
    Me.txtPerMargine.Name = "txtPerMargine"
    Me.txtPerMargine.ReadOnly = True
    Me.txtPerMargine.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.txtPerMargine.Size = New System.Drawing.Size(88, 21)
    Me.txtPerMargine.TabIndex = 86
    Me.txtPerMargine.Text = "0"
    '
    'txtTotale
    '
    Me.txtTotale.BackColor = System.Drawing.Color.Khaki
    Me.txtTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotale.ForeColor = System.Drawing.Color.MidnightBlue
    Me.txtTotale.Location = New System.Drawing.Point(55, 22)
    Me.txtTotale.Name = "txtTotale"
    Me.txtTotale.ReadOnly = True
    Me.txtTotale.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.txtTotale.Size = New System.Drawing.Size(88, 21)
    Me.txtTotale.TabIndex = 79
    Me.txtTotale.Text = "0"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.Location = New System.Drawing.Point(456, 24)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(70, 15)
    Me.Label13.TabIndex = 85
    Me.Label13.Text = "% Margine:"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.Location = New System.Drawing.Point(149, 25)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(37, 15)
    Me.Label10.TabIndex = 82
    Me.Label10.Text = "Costi:"
    '
    'txtMargine
    '
    Me.txtMargine.BackColor = System.Drawing.Color.PaleGreen
    Me.txtMargine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtMargine.Location = New System.Drawing.Point(360, 22)
    Me.txtMargine.Name = "txtMargine"
    Me.txtMargine.ReadOnly = True
    Me.txtMargine.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.txtMargine.Size = New System.Drawing.Size(82, 21)
    Me.txtMargine.TabIndex = 84
    Me.txtMargine.Text = "0"
    '
    'txtTotCosti
    '
    Me.txtTotCosti.BackColor = System.Drawing.Color.White
    Me.txtTotCosti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotCosti.Location = New System.Drawing.Point(192, 21)
    Me.txtTotCosti.Name = "txtTotCosti"
    Me.txtTotCosti.ReadOnly = True
    Me.txtTotCosti.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.txtTotCosti.Size = New System.Drawing.Size(100, 21)
    Me.txtTotCosti.TabIndex = 81
    Me.txtTotCosti.Text = "0"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.Location = New System.Drawing.Point(298, 24)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(56, 15)
    Me.Label12.TabIndex = 83
    Me.Label12.Text = "Margine:"
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdStmpa, Me.ToolStripButton1, Me.ToolStripLabel3, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.ToolStripSeparator3})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 558)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(1330, 55)
    Me.ToolStrip1.TabIndex = 3
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'CmdStmpa
    '
    Me.CmdStmpa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.CmdStmpa.Image = CType(resources.GetObject("CmdStmpa.Image"), System.Drawing.Image)
    Me.CmdStmpa.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.CmdStmpa.Name = "CmdStmpa"
    Me.CmdStmpa.Size = New System.Drawing.Size(52, 52)
    Me.CmdStmpa.Text = "Stampa"
    Me.CmdStmpa.ToolTipText = "Stampa"
    '
    'ToolStripButton1
    '
    Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
    Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton1.Name = "ToolStripButton1"
    Me.ToolStripButton1.Size = New System.Drawing.Size(52, 52)
    Me.ToolStripButton1.Text = "Chiudi"
    '
    'ToolStripLabel3
    '
    Me.ToolStripLabel3.Name = "ToolStripLabel3"
    Me.ToolStripLabel3.Size = New System.Drawing.Size(25, 52)
    Me.ToolStripLabel3.Text = "      "
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
    '
    'ToolStripLabel1
    '
    Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
    Me.ToolStripLabel1.Name = "ToolStripLabel1"
    Me.ToolStripLabel1.Size = New System.Drawing.Size(129, 52)
    Me.ToolStripLabel1.Text = "<F6> Articolo"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
    '
    'ToolStripLabel2
    '
    Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ToolStripLabel2.Image = CType(resources.GetObject("ToolStripLabel2.Image"), System.Drawing.Image)
    Me.ToolStripLabel2.Name = "ToolStripLabel2"
    Me.ToolStripLabel2.Size = New System.Drawing.Size(155, 52)
    Me.ToolStripLabel2.Text = "<F8> Manodopera"
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
    '
    'Grid1
    '
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Grid1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataRiga, Me.CodArt, Me.Descrizione, Me.Um, Me.Qta, Me.PrezzoUn, Me.SC1, Me.Sc2, Me.Sc3, Me.Prezzotot, Me.Note, Me.Id, Me.CostoUnitario, Me.CostoTotale})
    Me.Grid1.Location = New System.Drawing.Point(3, 0)
    Me.Grid1.Name = "Grid1"
    Me.Grid1.Size = New System.Drawing.Size(1322, 550)
    Me.Grid1.TabIndex = 1
    '
    'DataRiga
    '
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    DataGridViewCellStyle2.Format = "d"
    DataGridViewCellStyle2.NullValue = Nothing
    Me.DataRiga.DefaultCellStyle = DataGridViewCellStyle2
    Me.DataRiga.HeaderText = "Data"
    Me.DataRiga.Name = "DataRiga"
    '
    'CodArt
    '
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    Me.CodArt.DefaultCellStyle = DataGridViewCellStyle3
    Me.CodArt.HeaderText = "Codice"
    Me.CodArt.Name = "CodArt"
    Me.CodArt.Width = 120
    '
    'Descrizione
    '
    DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Descrizione.DefaultCellStyle = DataGridViewCellStyle4
    Me.Descrizione.HeaderText = "Descrizione"
    Me.Descrizione.MaxInputLength = 255
    Me.Descrizione.Name = "Descrizione"
    Me.Descrizione.Width = 300
    '
    'Um
    '
    DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    Me.Um.DefaultCellStyle = DataGridViewCellStyle5
    Me.Um.HeaderText = "UM"
    Me.Um.Name = "Um"
    Me.Um.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Um.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    Me.Um.Width = 50
    '
    'Qta
    '
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    Me.Qta.DefaultCellStyle = DataGridViewCellStyle6
    Me.Qta.HeaderText = "Q.tà"
    Me.Qta.Name = "Qta"
    Me.Qta.Width = 40
    '
    'PrezzoUn
    '
    DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
    DataGridViewCellStyle7.Format = "C5"
    DataGridViewCellStyle7.NullValue = Nothing
    Me.PrezzoUn.DefaultCellStyle = DataGridViewCellStyle7
    Me.PrezzoUn.HeaderText = "Prezzo U."
    Me.PrezzoUn.Name = "PrezzoUn"
    Me.PrezzoUn.Width = 85
    '
    'SC1
    '
    DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    DataGridViewCellStyle8.Format = "N2"
    DataGridViewCellStyle8.NullValue = Nothing
    Me.SC1.DefaultCellStyle = DataGridViewCellStyle8
    Me.SC1.HeaderText = "Sc1"
    Me.SC1.Name = "SC1"
    Me.SC1.Width = 50
    '
    'Sc2
    '
    DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    DataGridViewCellStyle9.Format = "N2"
    Me.Sc2.DefaultCellStyle = DataGridViewCellStyle9
    Me.Sc2.HeaderText = "Sc2"
    Me.Sc2.Name = "Sc2"
    Me.Sc2.Width = 50
    '
    'Sc3
    '
    DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    DataGridViewCellStyle10.Format = "N2"
    Me.Sc3.DefaultCellStyle = DataGridViewCellStyle10
    Me.Sc3.HeaderText = "Sc3"
    Me.Sc3.Name = "Sc3"
    Me.Sc3.Width = 50
    '
    'Prezzotot
    '
    DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
    DataGridViewCellStyle11.Format = "C5"
    DataGridViewCellStyle11.NullValue = Nothing
    Me.Prezzotot.DefaultCellStyle = DataGridViewCellStyle11
    Me.Prezzotot.HeaderText = "Totale"
    Me.Prezzotot.Name = "Prezzotot"
    Me.Prezzotot.ReadOnly = True
    Me.Prezzotot.Width = 75
    '
    'Note
    '
    DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
    Me.Note.DefaultCellStyle = DataGridViewCellStyle12
    Me.Note.HeaderText = "Note"
    Me.Note.Name = "Note"
    Me.Note.Width = 300
    '
    'Id
    '
    Me.Id.HeaderText = "Id"
    Me.Id.Name = "Id"
    Me.Id.ReadOnly = True
    Me.Id.Visible = False
    '
    'CostoUnitario
    '
    DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
    DataGridViewCellStyle13.Format = "C5"
    DataGridViewCellStyle13.NullValue = Nothing
    Me.CostoUnitario.DefaultCellStyle = DataGridViewCellStyle13
    Me.CostoUnitario.HeaderText = "Costo U."
    Me.CostoUnitario.Name = "CostoUnitario"
    Me.CostoUnitario.Width = 80
    '
    'CostoTotale
    '
    Me.CostoTotale.DataPropertyName = "Costo"
    DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
    DataGridViewCellStyle14.Format = "C5"
    DataGridViewCellStyle14.NullValue = Nothing
    Me.CostoTotale.DefaultCellStyle = DataGridViewCellStyle14
    Me.CostoTotale.HeaderText = "Costo Tot."
    Me.CostoTotale.Name = "CostoTotale"
    Me.CostoTotale.ReadOnly = True
    Me.CostoTotale.Width = 90
    '
    'frmDettaglioLavorazione
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1330, 700)
    Me.Controls.Add(Me.SplitContainer1)
    Me.Name = "frmDettaglioLavorazione"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Nuovo Documento"
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel1.PerformLayout()
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    Me.SplitContainer1.Panel2.PerformLayout()
    CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SplitContainer1.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox5.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Grid1 As System.Windows.Forms.DataGridView
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents lblAuto As System.Windows.Forms.Label
  Friend WithEvents txtNumDoc As System.Windows.Forms.TextBox
  Friend WithEvents txtDataCons As System.Windows.Forms.TextBox
  Friend WithEvents txtCliente As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents CmdStmpa As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtTotale As System.Windows.Forms.TextBox
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
  Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
  Friend WithEvents txtStato As System.Windows.Forms.TextBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
  Friend WithEvents txtCodCliente As System.Windows.Forms.TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtTarga As System.Windows.Forms.TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents txtTotCosti As System.Windows.Forms.TextBox
  Friend WithEvents txtPerMargine As System.Windows.Forms.TextBox
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents txtMargine As System.Windows.Forms.TextBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox5 As GroupBox
  Friend WithEvents txtTotale2 As TextBox
  Friend WithEvents Label14 As Label
  Friend WithEvents DataRiga As DataGridViewTextBoxColumn
  Friend WithEvents CodArt As DataGridViewTextBoxColumn
  Friend WithEvents Descrizione As DataGridViewTextBoxColumn
  Friend WithEvents Um As DataGridViewComboBoxColumn
  Friend WithEvents Qta As DataGridViewTextBoxColumn
  Friend WithEvents PrezzoUn As DataGridViewTextBoxColumn
  Friend WithEvents SC1 As DataGridViewTextBoxColumn
  Friend WithEvents Sc2 As DataGridViewTextBoxColumn
  Friend WithEvents Sc3 As DataGridViewTextBoxColumn
  Friend WithEvents Prezzotot As DataGridViewTextBoxColumn
  Friend WithEvents Note As DataGridViewTextBoxColumn
  Friend WithEvents Id As DataGridViewTextBoxColumn
  Friend WithEvents CostoUnitario As DataGridViewTextBoxColumn
  Friend WithEvents CostoTotale As DataGridViewTextBoxColumn
    Friend WithEvents Label15 As Label
    Friend WithEvents txtDataScheda As TextBox
End Class
