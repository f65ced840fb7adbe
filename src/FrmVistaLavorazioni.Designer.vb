<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmVistaLavorazioni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVistaLavorazioni))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtRicercaClienti = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbStato = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbAnno = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblNumRecords = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdEstrai = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alfanum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numpra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodConto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nominativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Targa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prodotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Modello = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idStato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Preventivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataCons = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataFineLavoro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NsRiferimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sePreventivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ricavi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Costi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Margine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PercMargine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.CmdNuovo = New System.Windows.Forms.ToolStripButton()
        Me.cmdModifica = New System.Windows.Forms.ToolStripButton()
        Me.cmdChiudi = New System.Windows.Forms.ToolStripButton()
        Me.cmdDettagli = New System.Windows.Forms.ToolStripButton()
        Me.cmdElimina = New System.Windows.Forms.ToolStripButton()
        Me.cmdOK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExcel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.txtRicercaClienti, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.cmbStato, Me.ToolStripSeparator4, Me.ToolStripLabel2, Me.cmbAnno, Me.ToolStripSeparator3, Me.lblNumRecords, Me.ToolStripButton2, Me.ToolStripSeparator6, Me.CmdEstrai})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1279, 27)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(41, 24)
        Me.ToolStripLabel1.Text = "Clienti"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'txtRicercaClienti
        '
        Me.txtRicercaClienti.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtRicercaClienti.Name = "txtRicercaClienti"
        Me.txtRicercaClienti.Size = New System.Drawing.Size(100, 27)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(37, 24)
        Me.ToolStripLabel3.Text = "Stato:"
        '
        'cmbStato
        '
        Me.cmbStato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStato.Name = "cmbStato"
        Me.cmbStato.Size = New System.Drawing.Size(100, 27)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(39, 24)
        Me.ToolStripLabel2.Text = "Anno:"
        '
        'cmbAnno
        '
        Me.cmbAnno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnno.DropDownWidth = 121
        Me.cmbAnno.IntegralHeight = False
        Me.cmbAnno.Name = "cmbAnno"
        Me.cmbAnno.Size = New System.Drawing.Size(100, 27)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'lblNumRecords
        '
        Me.lblNumRecords.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumRecords.ForeColor = System.Drawing.Color.Green
        Me.lblNumRecords.Name = "lblNumRecords"
        Me.lblNumRecords.Size = New System.Drawing.Size(93, 24)
        Me.lblNumRecords.Text = "ToolStripLabel3"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.DarkRed
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(24, 24)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 27)
        '
        'CmdEstrai
        '
        Me.CmdEstrai.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CmdEstrai.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CmdEstrai.Image = CType(resources.GetObject("CmdEstrai.Image"), System.Drawing.Image)
        Me.CmdEstrai.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdEstrai.Name = "CmdEstrai"
        Me.CmdEstrai.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEstrai.Size = New System.Drawing.Size(24, 24)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Grid1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1279, 542)
        Me.SplitContainer1.SplitterDistance = 490
        Me.SplitContainer1.TabIndex = 1
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id, Me.Alfanum, Me.Numpra, Me.Data, Me.CodConto, Me.Nominativo, Me.Targa, Me.Prodotto, Me.Modello, Me.Stato, Me.idStato, Me.Preventivo, Me.DataCons, Me.DataFineLavoro, Me.NsRiferimento, Me.Note, Me.sePreventivo, Me.Ricavi, Me.Costi, Me.Margine, Me.PercMargine})
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Location = New System.Drawing.Point(0, 0)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.ReadOnly = True
        Me.Grid1.Size = New System.Drawing.Size(1279, 490)
        Me.Grid1.TabIndex = 0
        '
        'Id
        '
        Me.Id.DataPropertyName = "Id"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Id.DefaultCellStyle = DataGridViewCellStyle1
        Me.Id.HeaderText = "Id"
        Me.Id.Name = "Id"
        Me.Id.ReadOnly = True
        Me.Id.Width = 70
        '
        'Alfanum
        '
        Me.Alfanum.DataPropertyName = "Alfanum"
        Me.Alfanum.HeaderText = "Cod."
        Me.Alfanum.Name = "Alfanum"
        Me.Alfanum.ReadOnly = True
        Me.Alfanum.Width = 30
        '
        'Numpra
        '
        Me.Numpra.DataPropertyName = "Numpra"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Blue
        Me.Numpra.DefaultCellStyle = DataGridViewCellStyle9
        Me.Numpra.HeaderText = "Numero"
        Me.Numpra.Name = "Numpra"
        Me.Numpra.ReadOnly = True
        Me.Numpra.Width = 50
        '
        'Data
        '
        Me.Data.DataPropertyName = "Data"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Data.DefaultCellStyle = DataGridViewCellStyle2
        Me.Data.HeaderText = "Data Pratica"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        '
        'CodConto
        '
        Me.CodConto.DataPropertyName = "codconto"
        Me.CodConto.HeaderText = "Cod.Conto"
        Me.CodConto.Name = "CodConto"
        Me.CodConto.ReadOnly = True
        Me.CodConto.Width = 80
        '
        'Nominativo
        '
        Me.Nominativo.DataPropertyName = "Nominativo"
        Me.Nominativo.HeaderText = "Cliente"
        Me.Nominativo.Name = "Nominativo"
        Me.Nominativo.ReadOnly = True
        Me.Nominativo.Width = 230
        '
        'Targa
        '
        Me.Targa.DataPropertyName = "Targa"
        Me.Targa.HeaderText = "Targa"
        Me.Targa.Name = "Targa"
        Me.Targa.ReadOnly = True
        Me.Targa.Width = 80
        '
        'Prodotto
        '
        Me.Prodotto.DataPropertyName = "Prodotto"
        Me.Prodotto.HeaderText = "Prodotto"
        Me.Prodotto.Name = "Prodotto"
        Me.Prodotto.ReadOnly = True
        '
        'Modello
        '
        Me.Modello.DataPropertyName = "Modello"
        Me.Modello.HeaderText = "Modello"
        Me.Modello.Name = "Modello"
        Me.Modello.ReadOnly = True
        '
        'Stato
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Stato.DefaultCellStyle = DataGridViewCellStyle3
        Me.Stato.HeaderText = "Stato"
        Me.Stato.Name = "Stato"
        Me.Stato.ReadOnly = True
        '
        'idStato
        '
        Me.idStato.DataPropertyName = "Esito"
        Me.idStato.HeaderText = "idStato"
        Me.idStato.Name = "idStato"
        Me.idStato.ReadOnly = True
        Me.idStato.Visible = False
        Me.idStato.Width = 35
        '
        'Preventivo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Preventivo.DefaultCellStyle = DataGridViewCellStyle4
        Me.Preventivo.HeaderText = "Preventivo"
        Me.Preventivo.Name = "Preventivo"
        Me.Preventivo.ReadOnly = True
        '
        'DataCons
        '
        Me.DataCons.DataPropertyName = "Data_cons"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.DataCons.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataCons.HeaderText = "Consegna Prevista"
        Me.DataCons.Name = "DataCons"
        Me.DataCons.ReadOnly = True
        Me.DataCons.Width = 120
        '
        'DataFineLavoro
        '
        Me.DataFineLavoro.DataPropertyName = "Consegnatoil"
        Me.DataFineLavoro.HeaderText = "Fine Lavoro"
        Me.DataFineLavoro.Name = "DataFineLavoro"
        Me.DataFineLavoro.ReadOnly = True
        '
        'NsRiferimento
        '
        Me.NsRiferimento.DataPropertyName = "Specialista"
        Me.NsRiferimento.HeaderText = "Ns. Riferimento"
        Me.NsRiferimento.Name = "NsRiferimento"
        Me.NsRiferimento.ReadOnly = True
        Me.NsRiferimento.Width = 150
        '
        'Note
        '
        Me.Note.DataPropertyName = "Annotazioni"
        Me.Note.HeaderText = "Note"
        Me.Note.Name = "Note"
        Me.Note.ReadOnly = True
        Me.Note.Width = 350
        '
        'sePreventivo
        '
        Me.sePreventivo.DataPropertyName = "Preventivo"
        Me.sePreventivo.HeaderText = "sePreventivo"
        Me.sePreventivo.Name = "sePreventivo"
        Me.sePreventivo.ReadOnly = True
        Me.sePreventivo.Visible = False
        '
        'Ricavi
        '
        Me.Ricavi.DataPropertyName = "TOT_RICAVI"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Ricavi.DefaultCellStyle = DataGridViewCellStyle6
        Me.Ricavi.HeaderText = "Ricavi"
        Me.Ricavi.Name = "Ricavi"
        Me.Ricavi.ReadOnly = True
        '
        'Costi
        '
        Me.Costi.DataPropertyName = "TOT_COSTI"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Costi.DefaultCellStyle = DataGridViewCellStyle7
        Me.Costi.HeaderText = "Costi"
        Me.Costi.Name = "Costi"
        Me.Costi.ReadOnly = True
        '
        'Margine
        '
        Me.Margine.DataPropertyName = "TOT_MARGINE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Margine.DefaultCellStyle = DataGridViewCellStyle8
        Me.Margine.HeaderText = "Margine"
        Me.Margine.Name = "Margine"
        Me.Margine.ReadOnly = True
        '
        'PercMargine
        '
        Me.PercMargine.DataPropertyName = "PERC_MARGINE"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle10.Format = "p"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.PercMargine.DefaultCellStyle = DataGridViewCellStyle10
        Me.PercMargine.HeaderText = "% Margine"
        Me.PercMargine.Name = "PercMargine"
        Me.PercMargine.ReadOnly = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdNuovo, Me.cmdModifica, Me.cmdChiudi, Me.cmdDettagli, Me.cmdElimina, Me.cmdOK, Me.ToolStripSeparator2, Me.cmdExcel, Me.ToolStripButton1, Me.ToolStripButton3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(1279, 48)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'CmdNuovo
        '
        Me.CmdNuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CmdNuovo.Image = CType(resources.GetObject("CmdNuovo.Image"), System.Drawing.Image)
        Me.CmdNuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdNuovo.Name = "CmdNuovo"
        Me.CmdNuovo.Size = New System.Drawing.Size(44, 45)
        Me.CmdNuovo.Text = "Nuovo [F2]"
        Me.CmdNuovo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdModifica
        '
        Me.cmdModifica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdModifica.Image = CType(resources.GetObject("cmdModifica.Image"), System.Drawing.Image)
        Me.cmdModifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(44, 45)
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.ToolTipText = "Modifica [F3]"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdChiudi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdChiudi.Image = CType(resources.GetObject("cmdChiudi.Image"), System.Drawing.Image)
        Me.cmdChiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(44, 45)
        Me.cmdChiudi.Text = "Chiudi"
        '
        'cmdDettagli
        '
        Me.cmdDettagli.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdDettagli.Image = CType(resources.GetObject("cmdDettagli.Image"), System.Drawing.Image)
        Me.cmdDettagli.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDettagli.Name = "cmdDettagli"
        Me.cmdDettagli.Size = New System.Drawing.Size(44, 45)
        Me.cmdDettagli.Text = "Dettagli"
        '
        'cmdElimina
        '
        Me.cmdElimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdElimina.Image = CType(resources.GetObject("cmdElimina.Image"), System.Drawing.Image)
        Me.cmdElimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(44, 45)
        Me.cmdElimina.Text = "Elimina"
        '
        'cmdOK
        '
        Me.cmdOK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(44, 45)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.ToolTipText = "OK"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 48)
        '
        'cmdExcel
        '
        Me.cmdExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdExcel.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(44, 45)
        Me.cmdExcel.Text = "Export Excel"
        Me.cmdExcel.ToolTipText = "Esporta in Excel"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(44, 45)
        Me.ToolStripButton1.Text = "Stampa"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(44, 45)
        Me.ToolStripButton3.Text = "Termina"
        '
        'FrmVistaLavorazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1279, 569)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmVistaLavorazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vista Lavorazioni"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Grid1 As DataGridView
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cmbStato As ToolStripComboBox
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents CmdNuovo As ToolStripButton
    Friend WithEvents cmdModifica As ToolStripButton
    Friend WithEvents cmdChiudi As ToolStripButton
    Friend WithEvents cmdElimina As ToolStripButton
    Friend WithEvents cmdOK As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents cmdExcel As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents cmbAnno As ToolStripComboBox
    Friend WithEvents txtRicercaClienti As ToolStripTextBox
    Friend WithEvents lblNumRecords As ToolStripLabel
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents cmdDettagli As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents CmdEstrai As ToolStripButton
    Friend WithEvents Id As DataGridViewTextBoxColumn
    Friend WithEvents Alfanum As DataGridViewTextBoxColumn
    Friend WithEvents Numpra As DataGridViewTextBoxColumn
    Friend WithEvents Data As DataGridViewTextBoxColumn
    Friend WithEvents CodConto As DataGridViewTextBoxColumn
    Friend WithEvents Nominativo As DataGridViewTextBoxColumn
    Friend WithEvents Targa As DataGridViewTextBoxColumn
    Friend WithEvents Prodotto As DataGridViewTextBoxColumn
    Friend WithEvents Modello As DataGridViewTextBoxColumn
    Friend WithEvents Stato As DataGridViewTextBoxColumn
    Friend WithEvents idStato As DataGridViewTextBoxColumn
    Friend WithEvents Preventivo As DataGridViewTextBoxColumn
    Friend WithEvents DataCons As DataGridViewTextBoxColumn
    Friend WithEvents DataFineLavoro As DataGridViewTextBoxColumn
    Friend WithEvents NsRiferimento As DataGridViewTextBoxColumn
    Friend WithEvents Note As DataGridViewTextBoxColumn
    Friend WithEvents sePreventivo As DataGridViewTextBoxColumn
    Friend WithEvents Ricavi As DataGridViewTextBoxColumn
    Friend WithEvents Costi As DataGridViewTextBoxColumn
    Friend WithEvents Margine As DataGridViewTextBoxColumn
    Friend WithEvents PercMargine As DataGridViewTextBoxColumn
End Class
