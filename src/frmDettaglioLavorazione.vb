Imports System.Globalization
Partial Public Class frmDettaglioLavorazione
  Public my_idDoc As Integer = 0          'Imposto IDDoc a Zero = Nuovo Documento
  Public myEditMode As Boolean = False      'Imposto Modalità Inserimento

  '************************************************************
  ' Stato del Documento Progressivo (se è stato modificato)
  '************************************************************
  Dim m_bModified As Boolean            ' Nessuna Modifica 

  '************************************************************
  ' Stato del Documento Progressivo (se si sta editando una cella)
  '************************************************************
  Dim m_bEditing As Boolean            ' Non si sta editando una cella

  Dim myEvtHdlr As Boolean = False

  Dim myRifDocumento As String = ""
  Dim myNumDoc As Integer

  ''' <summary>
  ''' These counts drive both Math.Round and the "C" format strings, so changing one changes what is
  ''' stored and what is shown.
  ''' </summary>
  Dim MY_MAX_ROUND_QTA As Integer = 4  'Numero massimo decimali per qta
  Dim MY_MAX_ROUND_PU As Integer = 4   'Numero massimo decimali per prezzo unitario 
  Dim MY_MAX_ROUND_SC As Integer = 2   'Numero massimo decimali per sconto
  Dim MY_MAX_ROUND_PT As Integer = 2   'Numero massimo decimali per prezzo totale

  Dim miaScheda As New SchedaLavorazione
  Dim mySchedaDettagli As New SchedaDettagliLavorazioni
  Public myIdPratica As Integer                                         ' Conterrà l'ID della Lavorazione selezionata
  Dim myCurrentArticolo As New SchedaArticolo
  Public myRowIndex As Integer                                          ' Conterrà la riga corrente attiva della grid.
  Dim myGridLoaded As Boolean = False
  Dim mySearchMode As Boolean = False
  Public myRunCount As Integer = 0
  Public myUM As New DataGridViewComboBoxCell
  Public isUMFilled As Boolean = False

  Public myOldDescValue As String = ""
  Public myOldCodArtValue As String = ""
  Public myOldGridRow As Integer = 0
  Dim DGVhasChanged As Boolean
  Dim CodArtInesistente As Boolean = False
  Dim ifCodArtCercato As Boolean = False
  ''' <summary>
  '''          CARICAMENTO Pagina FORM
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub frmDettaglioLavorazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' KeyPreview lets the form's KeyDown see Escape, F6 and F8 before the grid does.
    KeyPreview = True
    ' Cost columns 12 and 13 and the revenue, cost and margin box are shown only when Opsys is
    ' "01". Otherwise the notes column widens into their space and only the total is shown.
    If Opsys = "01" Then
      GroupBox4.Visible = True
      GroupBox5.Visible = False
      Grid1.Columns(12).Visible = True
      Grid1.Columns(13).Visible = True
      Grid1.Columns(10).Width = 270
    Else
      GroupBox4.Visible = False
      GroupBox5.Visible = True
      Grid1.Columns(12).Visible = False
      Grid1.Columns(13).Visible = False
      Grid1.Columns(10).Width = 440
    End If
    If myIdPratica <> 0 Then    ' PER TUTTI GLI ID/Righe > 0, carica il documento 
      miaScheda = getDatiLavorazione(myIdPratica)
      miaScheda.Id = myIdPratica
      ' RifDoc is the key that salvaMovimentiMag deletes and rewrites MOVMAG by. It is Annreg,
      ' then the movement document type, then the Id padded to eight digits, so Id 57 becomes
      ' "00000057". A new layout would leave earlier movements under the old key.
      miaScheda.RifDoc = miaScheda.Annreg.ToString() + Dichiarazioni.tipoDOC_MOVMAG + miaScheda.Id.ToString("D8")
      txtCliente.Text = miaScheda.Cliente.Nominativo
      lblAuto.Text = miaScheda.Prodotto.Prodotto & " " & miaScheda.Prodotto.Modello
      txtTarga.Text = miaScheda.Prodotto.Targa
      txtDataCons.Text = miaScheda.DataConsegna
      txtDataScheda.Text = miaScheda.DataScheda
      txtNumDoc.Text = miaScheda.Alfanum + "-" + miaScheda.NumPra.ToString("D6")
      txtCodCliente.Text = miaScheda.Cliente.CodConto
      CheckBox2.Checked = miaScheda.Prodotto.inGaranzia
      txtStato.Text = [Enum].GetName(GetType(statiEnum), miaScheda.Status)
      mySchedaDettagli = getDatiDettagliLavorazione(myIdPratica)
      CheckBox1.Checked = miaScheda.sePreventivo
      settaValoriMaschera()
      Me.Text = "Modifica documento ==> ID [" + myIdPratica.ToString() + "]   -  RifDoc [" + miaScheda.RifDoc + "]"
      Grid1.Select()
      ' The new-row placeholder is always last, so this places the cursor ready for a new line.
      Grid1.CurrentCell = Grid1.Rows(Grid1.RowCount - 1).Cells(0)
      Grid1.Rows(Grid1.RowCount - 1).Cells(0).Selected = True
      myGridLoaded = True
      ' Loading rows runs Grid1_CellValueChanged, and that handler sets DGVhasChanged. Resetting
      ' it here stops a job card that was only opened from rewriting its stock movements on close.
      DGVhasChanged = False
      calcolaTotali()
      aggiornaTotaliSchedaLavorazione(miaScheda)

    End If
    SetDocumentModified(False)
    SetEditingCell(False)
    DisAbilitaUI()
    Grid1.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[True]
    Grid1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
    Grid1.EnableHeadersVisualStyles = False
    'HEADER superiore colorato

    For i As Integer = 0 To 13
      Grid1.Columns(i).HeaderCell.Style.ForeColor = Color.White
      Grid1.Columns(i).HeaderCell.Style.BackColor = Color.DarkCyan
    Next

  End Sub
  ''' <summary>
  ''' INIZIO Routines di NORMALE UTILIZZO
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Private Function IsDocumentModified() As Boolean
    Return m_bModified
  End Function
  ''' <summary>
  '''  Routine SET del FLAG Modifica Documento
  ''' </summary>
  ''' <param name="bModified"></param>
  ''' <remarks></remarks>
  Private Sub SetDocumentModified(ByVal bModified As Boolean)
    m_bModified = bModified
  End Sub
  ''' <summary>
  '''    Routine GET del FLAG di edit 
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Private Function IsEditingCell() As Boolean
    Return m_bEditing
  End Function
  ''' <summary>
  '''    Routine di settaggio del FLAG EDIT
  ''' </summary>
  ''' <param name="bEditing"></param>
  ''' <remarks></remarks>
  Private Sub SetEditingCell(ByVal bEditing As Boolean)
    m_bEditing = bEditing
  End Sub
  ''' <summary>
  '''    Routine che disabilita interfaccia utente
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub DisAbilitaUI()
    '(Non fa nulla per ora) 
  End Sub
  ''' <summary>
  ''' AggiornaPrezzoTotale
  '''   Calcola Prezzo
  ''' </summary>
  ''' <param name="nRowIndex"></param>
  ''' <param name="nColIndex"></param>
  ''' <remarks></remarks>
  Private Sub AggiornaPrezzoTotale(ByVal nRowIndex As Integer, ByVal nColIndex As Integer)
    Debug.Assert(nRowIndex >= 0)
    SetEditingCell(True)
    Dim idx_CostoTotale As Integer
    Dim mystringa As String

    Dim idx_Qta = Grid1.Columns("Qta").Index
    Dim idx_PrezzoUnitario = Grid1.Columns("PrezzoUn").Index
    Dim idx_Sconto1 = Grid1.Columns("SC1").Index
    Dim idx_Sconto2 = Grid1.Columns("Sc2").Index
    Dim idx_Sconto3 = Grid1.Columns("Sc3").Index
    Dim idx_PrezzoTotale = Grid1.Columns("Prezzotot").Index    '9

    idx_CostoTotale = Grid1.Columns("CostoTotale").Index   '13
    Dim idx_CostoUnitario As Integer
    idx_CostoUnitario = Grid1.Columns("CostoUnitario").Index   '12

    Dim myQta As Double = 0.0
    If Grid1(idx_Qta, nRowIndex).Value IsNot Nothing Then
      ' Dots become commas before parsing with the current culture. Under a comma-decimal culture,
      ' both "2.5" and "2,5" read as two and a half.
      mystringa = Grid1(idx_Qta, nRowIndex).Value.ToString().Replace(".", ",")
      If Double.TryParse(mystringa, NumberStyles.Any, CultureInfo.CurrentCulture, myQta) = False Then
        myQta = 0.0
      Else
        myQta = Math.Round(myQta, MY_MAX_ROUND_QTA)
        ' Writing the rounded value back to columns 4 to 8 or 12 goes through
        ' Grid1_CellValueChanged. The editing flag, on until the end of this method, keeps that
        ' handler from calling it again.
        Grid1(idx_Qta, nRowIndex).Value = myQta
      End If
    End If

    Dim myPrezzoUn As Double = 0.0
    If Grid1(idx_PrezzoUnitario, nRowIndex).Value IsNot Nothing Then
      mystringa = Grid1(idx_PrezzoUnitario, nRowIndex).Value.ToString().Replace(".", ",")
      If Double.TryParse(mystringa, NumberStyles.Any, CultureInfo.CurrentCulture, myPrezzoUn) = False Then
        myPrezzoUn = 0.0
      Else
        myPrezzoUn = Math.Round(myPrezzoUn, MY_MAX_ROUND_PU)
        Grid1(idx_PrezzoUnitario, nRowIndex).Value = myPrezzoUn
      End If
    End If

    Dim mySC1 As Double = 0.0
    If Grid1(idx_Sconto1, nRowIndex).Value IsNot Nothing Then
      mystringa = Grid1(idx_Sconto1, nRowIndex).Value.ToString().Replace(".", ",")
      If Double.TryParse(mystringa, NumberStyles.Any, CultureInfo.CurrentCulture, mySC1) = False Then
        mySC1 = 0.0
      Else
        mySC1 = Math.Round(mySC1, MY_MAX_ROUND_SC)
        Grid1(idx_Sconto1, nRowIndex).Value = mySC1
      End If
    End If

    Dim myCostoUnitario As Double = 0.0
    If Grid1(idx_CostoUnitario, nRowIndex).Value IsNot Nothing Then
      mystringa = Grid1(idx_CostoUnitario, nRowIndex).Value.ToString().Replace(".", ",")
      If Double.TryParse(mystringa, NumberStyles.Any, CultureInfo.CurrentCulture, myCostoUnitario) = False Then
        myCostoUnitario = 0.0
      Else
        myCostoUnitario = Math.Round(myCostoUnitario, MY_MAX_ROUND_PU)
        Grid1(idx_CostoUnitario, nRowIndex).Value = myCostoUnitario
      End If
    End If


    Dim mysubTot As Double = 0.0      ' Sconto1 applicato al subtotale
    Dim myCostoTot As Double = 0.0
    ' Revenue needs both Qta and price above zero, but cost needs only Qta, so a line with no
    ' price can still carry a cost.
    If myQta > 0.0 And myPrezzoUn > 0.0 Then  'Controllo se Valorizzati e Formattati nel modo
      mysubTot = myQta * myPrezzoUn
    End If

    ' Calcolo il parziale solo con QTA e COSTOUNITARIO
    If myQta > 0.0 Then
      myCostoTot = myQta * myCostoUnitario
      Grid1(idx_CostoTotale, nRowIndex).Value = myCostoTot
    End If

    Dim myCostoTotale As Double = 0.0
    ' Column 13 is read back and rounded to MY_MAX_ROUND_PU decimals, even though it is shown with
    ' MY_MAX_ROUND_PT.
    If Grid1(idx_CostoTotale, nRowIndex).Value IsNot Nothing Then
      mystringa = Grid1(idx_CostoTotale, nRowIndex).Value.ToString.Replace(".", ",")
      If Double.TryParse(mystringa, NumberStyles.Any, CultureInfo.CurrentCulture, myCostoTotale) = False Then
        myCostoTotale = 0.0
      Else
        myCostoTotale = Math.Round(myCostoTotale, MY_MAX_ROUND_PU)
        Grid1(idx_CostoTotale, nRowIndex).Value = myCostoTotale
      End If
    End If


    ' Discounts cascade. Each one applies to the subtotal left by the previous one, and the result
    ' is rounded to MY_MAX_ROUND_PT decimals after every step. Example: Qta 2 × 50,00 = 100,00;
    ' Sc1 10 gives 90,00; Sc2 10 gives 81,00; Sc3 0 leaves 81,00. Adding the percentages would
    ' give 70,00 instead.
    Dim myScontoAmmontare1 As Double = 0.0  ' applicare eventuuale valore sConto ad ammontare subito (F(x)=x-(p*x)
    myScontoAmmontare1 = (mysubTot * mySC1) / 100.0   ' Calcolo Ammontare Sconto
    '  Sottraggo lo sconto dall'Ammontare SubTot
    mysubTot = mysubTot - myScontoAmmontare1
    ' RoundThe Total
    mysubTot = Math.Round(mysubTot, MY_MAX_ROUND_PT)
    '  Controllo Eventuali Valori nelle caselle SC2 
    Dim mySC2 As Double = 0.0
    If Grid1(idx_Sconto2, nRowIndex).Value IsNot Nothing Then
      mystringa = Grid1(idx_Sconto2, nRowIndex).Value.ToString().Replace(".", ",")
      If Double.TryParse(mystringa, NumberStyles.Any, CultureInfo.CurrentCulture, mySC2) = False Then
        mySC2 = 0.0
      Else
        mySC2 = Math.Round(mySC2, MY_MAX_ROUND_SC)
        Grid1(idx_Sconto2, nRowIndex).Value = mySC2
      End If
    End If

    ' Ricalcolo l'ammontare dello sconto 
    myScontoAmmontare1 = (mysubTot * mySC2) / 100.0
    ' Sottraggo lo sconto dall'ammontare
    mysubTot = mysubTot - myScontoAmmontare1
    ' roundthe Total
    mysubTot = Math.Round(mysubTot, MY_MAX_ROUND_PT)
    ' Sconti TERZo SC3
    '  Controllo Eventuali Valori nelle caselle SC3
    Dim mySC3 As Double = 0.0
    If Grid1(idx_Sconto3, nRowIndex).Value IsNot Nothing Then
      mystringa = Grid1(idx_Sconto3, nRowIndex).Value.ToString().Replace(".", ",")
      If Double.TryParse(mystringa, NumberStyles.Any, CultureInfo.CurrentCulture, mySC3) = False Then
        mySC3 = 0.0
      Else
        mySC3 = Math.Round(mySC3, MY_MAX_ROUND_SC)
        Grid1(idx_Sconto3, nRowIndex).Value = mySC3
      End If
    End If

    ' Ricalcolo l'ammontare dello sconto 
    myScontoAmmontare1 = (mysubTot * mySC3) / 100.0
    ' Sottraggo lo sconto dall'ammontare
    mysubTot = mysubTot - myScontoAmmontare1
    ' roundthe Total
    mysubTot = Math.Round(mysubTot, MY_MAX_ROUND_PT)
    SetEditingCell(False)   ' iMPOSTA IL FLAG DI EDIT a FALSO
    Grid1(idx_PrezzoTotale, nRowIndex).Value = mysubTot
    Grid1.Refresh()
    calcolaTotali()

  End Sub
  ''' <summary>
  ''' CalcolaTOTALI
  '''   Calcola Totali in maschera
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub calcolaTotali()
    ' Columns 9 and 13 are the line total and the total cost. The new-row placeholder is empty and
    ' adds nothing.
    Dim myTotale As Double = sommaTotali(9)
    Dim myTCosto As Double = sommaTotali(13)
    Dim myMargine As Double = myTotale - myTCosto
    ' The margin percentage is over cost, not revenue: revenue 150 and cost 100 give margin 50 and
    ' 50,00%. With zero cost there is no percentage, and 0 is shown and stored.
    Dim myPerc As Double = If(myTCosto = 0, 0, myMargine / myTCosto)
    txtTotale.Text = myTotale.ToString("C" + MY_MAX_ROUND_PT.ToString)
    txtTotale2.Text = myTotale.ToString("C" + MY_MAX_ROUND_PT.ToString)
    txtTotCosti.Text = myTCosto.ToString("C" + MY_MAX_ROUND_PT.ToString)
    txtMargine.Text = myMargine.ToString("C" + MY_MAX_ROUND_PT.ToString)
    txtPerMargine.Text = String.Format("{0:P}", myPerc)
    miaScheda.Costi = myTCosto
    miaScheda.Ricavi = myTotale
    miaScheda.Margine = myMargine
    miaScheda.PercMargine = myPerc

  End Sub

  ''' <summary>
  ''' EVENTI GRID
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub Grid1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles Grid1.RowsAdded
    ' Column indexes are fixed throughout this class: 0 date, 1 code, 2 description, 3 UM, 4 Qta,
    ' 5 unit price, 6 to 8 discounts, 9 total, 10 note, 11 Id, 12 unit cost, 13 total cost.
    ' Reordering the designer columns breaks them.
    Dim idxDropDown As Integer = 3
    Dim comboCell As DataGridViewComboBoxCell
    Dim sqlString As String = "Select 0 as Codice, '' as Descrizione "

    If isUMFilled = False Then
      ' The UM list is read only once per form and starts with a blank entry. Each row's own cell
      ' is given the list, so rows do not share one cell.
      AccessCaricaComboGrid(myUM, DreamConn, sqlString + " From UMISURA Union Select TRIM(Codice) as Codice, Codice as  Descrizione from UMISURA", True)
      isUMFilled = True
    End If


    'Adding a new row the gridview,will copy all the contents of t_dropdown
    comboCell = Grid1(idxDropDown, e.RowIndex)
    comboCell.DataSource = myUM.DataSource
    comboCell.DisplayMember = myUM.DisplayMember
    comboCell.ValueMember = myUM.ValueMember
    ' Formats follow the rounding constants: C4 for unit price and unit cost, C2 for the two
    ' totals.
    Grid1.Columns(5).DefaultCellStyle.Format = "C" + MY_MAX_ROUND_PU.ToString
    Grid1.Columns(9).DefaultCellStyle.Format = "C" + MY_MAX_ROUND_PT.ToString
    Grid1.Columns(12).DefaultCellStyle.Format = "C" + MY_MAX_ROUND_PU.ToString
    Grid1.Columns(13).DefaultCellStyle.Format = "C" + MY_MAX_ROUND_PT.ToString
    ' New rows default to today's date as a dd/MM/yyyy string, which valorizzaRecordDettaglio
    ' converts back.
    Grid1(0, e.RowIndex).Value = Date.Today.ToString("dd/MM/yyyy")
  End Sub
  ''' <summary>
  ''' Grid1_CellValueChanged
  '''    Salvataggio DB subito senza uscita dalla Row
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub Grid1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid1.CellValueChanged
    ' Only Qta, price, the three discounts (4 to 8) and unit cost (12) drive the recalculation.
    ' And binds tighter than Or, so column 12 is the alternative to the 4 to 8 range.
    If e.RowIndex >= 0 And Not IsEditingCell() And (e.ColumnIndex >= 4 And e.ColumnIndex <= 8 Or e.ColumnIndex = 12) Then ' Only On Qta, Prezzo, Sconto1, Sconto2
      AggiornaPrezzoTotale(e.RowIndex, e.ColumnIndex)
      DGVhasChanged = True
    End If
    ' The code lookup is skipped while loading (myGridLoaded False) and while a search form fills
    ' the row (mySearchMode True), since both write column 1 themselves.
    If e.RowIndex >= 0 And e.ColumnIndex = 1 And Not IsEditingCell() And myGridLoaded = True And mySearchMode = False Then
      ' Gestisco Ricerca Fast Articolo da Codice
      If Not IsNullOrBlank(Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
        myCurrentArticolo = getDatiArticolo(Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        ' Together with CodArtInesistente, this flag makes Grid1_RowValidating refuse the row when
        ' the typed code was not found.
        ifCodArtCercato = True
        If myCurrentArticolo IsNot Nothing Then
          CodArtInesistente = False
          Grid1.Rows(e.RowIndex).Cells(2).Value = myCurrentArticolo.Descrizione
          Grid1.Rows(e.RowIndex).Cells(3).Value = myCurrentArticolo.UM
          Grid1.Rows(e.RowIndex).Cells(5).Value = Math.Round(myCurrentArticolo.Prezzo, MY_MAX_ROUND_PU)
          ' Column 13 is then set to the unit cost itself. It becomes Qta times cost at the next
          ' recalculation with Qta above zero.
          Grid1.Rows(e.RowIndex).Cells(12).Value = Math.Round(myCurrentArticolo.UltimoCosto, MY_MAX_ROUND_PU)
          ' Imposto la colonna aggiuntiva della grid per il rifacimento 
          Grid1.Rows(e.RowIndex).Cells(13).Value = Math.Round(myCurrentArticolo.UltimoCosto, MY_MAX_ROUND_PU)
        Else
          CodArtInesistente = True

        End If

      End If
    End If
  End Sub
  ''' <summary>
  ''' Grid1_RowValidating
  '''     Questo evento scatena il salvataggio su database della riga
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub Grid1_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles Grid1.RowValidating
    If e.RowIndex >= 0 Then '  Se la riga è positiva, ossia esiste una riga
      myRowIndex = Grid1.CurrentCell.RowIndex
      ' Only a committed row the user changed is checked and saved. The checks run in order, and
      ' the first failure shows its message, keeps the user on the row and skips SalvaRiga.
      If Not Grid1.Rows(e.RowIndex).IsNewRow And Grid1.IsCurrentRowDirty Then
        With Grid1
          Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          If CodArtInesistente And ifCodArtCercato Then
            MessageBox.Show("Il codice articolo inserito è inesistente!", "Codice Articolo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Grid1.Rows(e.RowIndex).ErrorText = "Il codice articolo deve essere presente in magazzino"
            e.Cancel = True
            Exit Sub
          Else
            Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          End If
          If validaDescrizione(.Rows(e.RowIndex).Cells(Descrizione.Name).Value) Then
            MessageBox.Show("Valorizzare la descrizione!", "Descrizione", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Grid1.Rows(e.RowIndex).ErrorText = "La descrizione non può essere vuota"
            e.Cancel = True
            Exit Sub

          Else
            Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          End If
          ' ========CONTROLLO CODICE DOPPIONE
          If seCodiceGiaInserito(.Rows(e.RowIndex).Cells(CodArt.Name).Value, e.RowIndex) Then
            MessageBox.Show("Codice Interno già esistente!", "Duplicato", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Grid1.Rows(e.RowIndex).ErrorText = "Codice Interno già esistente!"
            Exit Sub
          Else
            Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          End If
          If validaQta(.Rows(e.RowIndex).Cells(Qta.Name).Value, .Rows(e.RowIndex).Cells(PrezzoUn.Name).Value) Then
            MessageBox.Show("Inserire valore numerico a QTA per un prezzo valorizzato", "Qta/Prezzo Unitario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Grid1.Rows(e.RowIndex).ErrorText = "Inserire valore numerico a QTA"
            Exit Sub
          Else
            Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          End If
          '====CONTROLLO PRESENZA PREZZO
          If validaPrezzo(.Rows(e.RowIndex).Cells(PrezzoUn.Name).Value) Then
            MessageBox.Show("Inserire valore numerico a Prezzo Unitario", "Prezzo Unitario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Grid1.Rows(e.RowIndex).ErrorText = "Inserire valore numerico a Prezzo Unitario"
            Exit Sub
          Else
            Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          End If

          ' Check Value on Field COSTO UNITARIo
          If validaPrezzo(.Rows(e.RowIndex).Cells(CostoUnitario.Name).Value) Then
            MessageBox.Show("Inserire valore numerico a Costo", "Costo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Grid1.Rows(e.RowIndex).ErrorText = "Inserire valore numerico a Costo"
            Exit Sub
          Else
            Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          End If


          '===== CHECK VALORIZZAZIONE UNITA DI MISURA
          If validaUM(.Rows(e.RowIndex).Cells(Um.Name).Value, .Rows(e.RowIndex).Cells(Qta.Name).Value) Then
            MessageBox.Show("Inserire Unita di misura", "UM", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Grid1.Rows(e.RowIndex).ErrorText = "Inserire Unita di misura"
            Exit Sub
          Else
            Grid1.Rows(e.RowIndex).ErrorText = String.Empty
          End If
        End With
        ' SE TUTTI GLI ELEMENTI SONo VALIDI
        'SE ID = 0 inserisci record altrimenti aggiorna record DB
        SalvaRiga(myRowIndex)
      End If
      ' The document is marked modified whenever a row is left, whether or not it was saved.
      SetDocumentModified(True)
      DisAbilitaUI()
    End If
  End Sub

  ''' <summary>
  ''' Always returns False, so the duplicate check in Grid1_RowValidating never cancels a row.
  ''' </summary>
  Public Function seCodiceGiaInserito(ByVal itemCode As String, ByVal rowIndex As String) As Boolean
    Return False
  End Function
  ''' <summary>
  ''' True means invalid. With a price, Qta must parse; with no price, Qta must not parse. So "2"
  ''' with price "10" passes, and "2" with no price is refused. These TryParse calls use the current
  ''' culture without turning dots into commas.
  ''' </summary>
  Public Function validaQta(ByVal myQTA As String, ByVal Prezzo As String) As Boolean

    Dim prov As Double  ' = 0.0
    validaQta = False
    If Not String.IsNullOrEmpty(Prezzo) Then
      'IF PRICE EXIST CHECK QTA EXIST
      If Double.TryParse(myQTA, prov) = False Then    'PRIMA DISABILITATO BUG CON VIRGOLA
        validaQta = True
      End If
    Else
      If Double.TryParse(myQTA, prov) Then     'PRIMA DISABILITATO BUGG CON VIRGOLA 
        validaQta = True
      End If
    End If

  End Function

  ''' <summary>
  ''' True means invalid. An empty value passes, so price and cost may be left blank.
  ''' </summary>
  Public Function validaPrezzo(ByVal Prezzo As String) As Boolean
    Dim prov As Double  ' = 0.0
    validaPrezzo = False


    If Not String.IsNullOrEmpty(Prezzo) Then
      If Double.TryParse(Prezzo, prov) = False Then
        validaPrezzo = True
      End If
    End If


  End Function

  ''' <summary>
  ''' True means invalid. Exactly 100 passes, anything above 100 fails, and an empty value passes.
  ''' </summary>
  Public Function validaSconto(ByVal Sconto As String) As Boolean
    Dim prov As Double  ' = 0.0
    validaSconto = False
    If Not String.IsNullOrEmpty(Sconto) Then
      If Double.TryParse(Sconto, prov) = False Then
        validaSconto = True
      Else
        If prov > 100 Then
          validaSconto = True
        End If
      End If
    End If

  End Function
  ''' <summary>
  ''' True means invalid, and this function shows its own message. A date equal to DataScheda
  ''' passes; an earlier one fails.
  ''' </summary>
  Public Function validaDataRiga(ByVal myInputDate As String) As Boolean
    Dim myRowDate As Date
    validaDataRiga = False

    If IsDate(myInputDate) Then
      myRowDate = myInputDate
      If (myRowDate < miaScheda.DataScheda) Then
        MessageBox.Show("La data non può essere antecedente alla data scheda <" & miaScheda.DataScheda & ">")
        validaDataRiga = True
      End If
    Else
      ' Arriva qui quando non ha IsDate
      MessageBox.Show("La data inserita non è valida")
      validaDataRiga = True
    End If

  End Function
  Public Function validaDescrizione(ByVal Descr As String) As Boolean
    validaDescrizione = False
    If String.IsNullOrEmpty(Descr) Then
      validaDescrizione = True
    End If
  End Function

  Public Function validaCodArt(ByVal CodArt As String) As Boolean
    validaCodArt = False
    If String.IsNullOrEmpty(CodArt) Then   'Se CodArt non Esistente
      validaCodArt = True
    End If
  End Function

  ' Se c'è Qta ma non UM
  Public Function validaUM(ByVal UM As String, ByVal QTA As String) As Boolean
    ' True means invalid. A quantity without a unit of measure is refused; a unit without a
    ' quantity is accepted.
    validaUM = False

    If String.IsNullOrEmpty(UM) AndAlso Not String.IsNullOrEmpty(QTA) Then
      validaUM = True
    End If
  End Function


    Private Sub Grid1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles Grid1.CellValidating


        ' Verifica che Nelle colonne si inserisca sensatamente il dato presente.

        If e.RowIndex >= 0 And e.ColumnIndex = 0 And myGridLoaded = True Then         'il controllo Formattazione colonna DATA
            ' EditedFormattedValue is used because the typed value is not yet committed during
            ' validation.
            If Not IsNullOrBlank(Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) Then  'se è null non fare nulla
                If validaDataRiga(Grid1.Rows(e.RowIndex).Cells(DataRiga.Name).EditedFormattedValue) Then     'Controllo Se DATA < DATA SCHEDA  = valido
                    Grid1.Rows(e.RowIndex).ErrorText = "Inserire una data valida! La data deve essere maggiore della data della scheda"
                    Grid1.CurrentCell = Grid1(0, e.RowIndex)          'Blocco sulla data 
                    Grid1.BeginEdit(True)
                    e.Cancel = True
                    Exit Sub   ' Esco dalla procedura
                Else
                    Grid1.Rows(e.RowIndex).ErrorText = String.Empty  ' Data Corretta
                End If
            End If

        End If
    
        If e.ColumnIndex = 1 Then     ' colonna codice articolo
            If e.FormattedValue = "" Then
                ' Clearing the code also clears the price until a new code is entered.
                Grid1.Rows(e.RowIndex).Cells(5).Value = "" 'Imposto campo prezzo vuoto e attendo inserimento COD_ART
            End If
        End If

        If e.ColumnIndex = 4 Then ' Solo Qta contolla se è numeric (1,2,4)
            '  Controllo Valore Qta è realmente numerico, in caso contrario lancia eccezione
            If Grid1.IsCurrentCellDirty Then   'altrimenti lo fa al vuoto 
                ' IsCurrentCellDirty limits the check to cells the user edited. This first Qta
                ' check also clears the line total; the next block checks Qta again.
                If Not IsNumeric(e.FormattedValue) Then
                    e.Cancel = True
                    Grid1.Rows(e.RowIndex).ErrorText = "Si prega di inserire un valore numerico"
                    MessageBox.Show("Inserire un valore numerico", "Valore Numerico", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                    Grid1.Rows(e.RowIndex).Cells(9).Value = ""
                    Exit Sub
                End If
            End If
        End If


        If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Or e.ColumnIndex = 12 Then
            '  Controllo Valore Prezzo Unitario   è realmente numerico 
            If Grid1.IsCurrentCellDirty Then
                If Not IsNumeric(e.FormattedValue) Then
                    e.Cancel = True
                    Grid1.Rows(e.RowIndex).ErrorText = "Si prega di inserire un valore numerico"
                    MessageBox.Show("Inserire un valore numerico", "Valore Numerico", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                    Exit Sub
                End If
            End If

        End If

        ' Empty discounts are allowed. Values above 100 are refused, and 100 itself is accepted.
        If (e.ColumnIndex = 6 Or e.ColumnIndex = 7 Or e.ColumnIndex = 8) And Not String.IsNullOrEmpty(e.FormattedValue) Then
            'controllo se la Cella é stata modificata e controllo Sconto(1,2,3)
            If Grid1.IsCurrentCellDirty Then
                If Not IsNumeric(e.FormattedValue) Then
                    e.Cancel = True
                    Grid1.Rows(e.RowIndex).ErrorText = "Si prega di inserire un valore numerico"
                    MessageBox.Show("Inserire un valore numerico", "Valore Numerico", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                    Exit Sub
                End If
                Dim prov As Double  '  inizializzazioni variabili
                Dim myStr As String
                myStr = e.FormattedValue.Replace(".", ",")
                Double.TryParse(myStr, NumberStyles.Any, CultureInfo.CurrentCulture, prov)

                If prov > 100 Then
                    e.Cancel = True
                    Grid1.Rows(e.RowIndex).ErrorText = "Valore sconto deve essere minore di 100%"
                    MessageBox.Show("Valore sconto deve essere minore di 100%", "Sconto", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If

            End If

        End If

    End Sub

    Private Sub Grid1_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles Grid1.EditingControlShowing
        ' Verify the editing control can be cast as a text box.
        ' If so, add a keypress handler.

        Dim myColIndex As Integer
        myColIndex = Grid1.CurrentCell.ColumnIndex


        ' The grid reuses its editing TextBox across cells. The key filter is attached once on the
        ' numeric columns 4 to 8 and 12, any earlier one removed first, and removed when editing
        ' moves elsewhere.
        If myColIndex >= 4 And myColIndex <= 8 Then 'Qta
            Dim box As TextBox = CType(e.Control, TextBox)

            myEvtHdlr = True   'Flag sui campi Prezzo che hanno le upper case

            RemoveHandler box.KeyPress, AddressOf TextBox_keyPress
            AddHandler box.KeyPress, AddressOf TextBox_keyPress

        ElseIf myColIndex = 12 Then 'Costo
            Dim box As TextBox = CType(e.Control, TextBox)

            myEvtHdlr = True   'Flag sui campi Prezzo che hanno le upper case

            RemoveHandler box.KeyPress, AddressOf TextBox_keyPress
            AddHandler box.KeyPress, AddressOf TextBox_keyPress
        Else

            ' Remove an existing event-handler, if present, to avoid  
            ' adding multiple handlers when the editing control is reused. 

            Try
                ' On the UM combo column the cast to TextBox raises InvalidCastException, which is
                ' swallowed here.
                If myEvtHdlr = True Then
                    Dim box As TextBox = CType(e.Control, TextBox)
                    RemoveHandler box.KeyPress, AddressOf TextBox_keyPress
                    myEvtHdlr = False
                End If
            Catch ex As InvalidCastException
            End Try
        End If

    End Sub

    Private Sub TextBox_keyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        ' According to the event parameters, this method handles 
        ' explicitly (you may want to handle these separately) 
        ' the case of backspace, and non-digit entry. 
        ' You should not override this test based on the cell value type  
        ' (integer, double, etc.) because this cell type may not be 
        ' the underlying value type. 
        ' The value type is automatically validated 

        Dim box As TextBox = CType(sender, TextBox)

        ' Any key other than backspace, dot or comma must be a digit, so a minus sign cannot be
        ' typed. After that, only one separator is allowed and never as the first character:
        ' "12,5" is accepted, while ",5" and "1,2.3" are refused.
        If e.KeyChar <> ControlChars.Back And e.KeyChar <> "." And e.KeyChar <> "," And myEvtHdlr = True Then    ' Solo Qty ho i decimals, mentre EvtHdlr TRUE solo campi Importo,qta,prezzo unitario e sconto

            e.Handled = Not Char.IsDigit(e.KeyChar)

            'Added to handle the adding of the . 
        ElseIf e.KeyChar = "." And (box.Text.IndexOf(".") > - 1 Or box.Text.IndexOf(",") > - 1) Then   ' inserendo un separatore decinale
            e.Handled = True

            'Added to handle the case of no decimal akeypress on first char of box
        ElseIf (e.KeyChar = "." Or e.KeyChar = ",") And box.Text.Length = 0 Then 'E' il primo carterre quindi non viene gestito
            e.Handled = True
            ' Elimino la possibilità di immettere una sequenza ,. or .,,
        ElseIf e.KeyChar = "," And (box.Text.IndexOf(".") > - 1 Or box.Text.IndexOf(",") > - 1) Then   ' inserendo un separatore decinale
            e.Handled = True

        End If
    End Sub


    Function sommaTotali(ByVal idColonna) As Double
        Dim Totale As Double        ' = 0.0
        Dim mystr As String         ' = ""
        Dim mydd As Double = 0      ' = 0.0

        For r As Integer = 0 To Grid1.RowCount - 1
            mystr = Grid1.Rows(r).Cells.Item(idColonna).Value  ' metto il valore del numero (String )  nella variabile
            ' Empty, non-numeric, zero and negative cells are all skipped, so a negative line
            ' never lowers a total.
            If Not String.IsNullOrEmpty(mystr) And IsNumeric(mystr) Then
                ' verifica che il campo sia Numeric
                mystr = mystr.Replace(".", ",")
                ' 1,234,23    # 1 234 23
                Double.TryParse(mystr, NumberStyles.Any, CultureInfo.CurrentCulture, mydd)
                'imposto il Double mydd trasformandolo
                If mydd > 0.0 Then
                    Totale = Totale + mydd
                End If

            End If
      Next r
    Return Totale
  End Function

  Private Sub settaValoriMaschera()
    Grid1.Rows.Clear()
    Dim idxRiga As Integer = 0
    Dim comboCell As DataGridViewComboBoxCell

    If mySchedaDettagli.Righe.Count > 0 Then
      For Each dr As DettaglioLavorazione In mySchedaDettagli.Righe

        ' Rows.Clear leaves only the new-row placeholder, so Rows(0) is that row. The clone is
        ' added above it, and its index follows idxRiga.
        Dim row As DataGridViewRow = DirectCast(Grid1.Rows(0).Clone(), DataGridViewRow)

        ' ***  Clona indice 0 , in caso apposto cambiarlo in automatico
        'serve ad aggiungere riga 
        Grid1.Rows.Add(row)
        'è composta da valori settati "fittizi" a zero per convenzione
        Grid1.Rows(idxRiga).Cells(0).Value = If(dr.DataRiga = DataFittizia, miaScheda.DataScheda, dr.DataRiga.ToString("dd/MM/yyyy"))
        ' Grid1_RowsAdded has already put today's date and a fresh UM combo in this row, and the
        ' date is overwritten above. A DataRiga equal to DataFittizia is also replaced by
        ' DataScheda in the record.
        If dr.DataRiga = DataFittizia Then
          dr.DataRiga = miaScheda.DataScheda
        End If


        Grid1.Rows(idxRiga).Cells(1).Value = dr.CodArt
        Grid1.Rows(idxRiga).Cells(2).Value = dr.Descrizione
        Grid1.Rows(idxRiga).Cells(3).Value = dr.UM
        ' Each write to columns 4 to 8 and 12 in this loop recalculates columns 9 and 13 from what
        ' the row holds so far. The stored total and cost written afterwards replace those values.
        ' A cost reloaded further down recalculates column 13 as Qta times the new cost.
        Grid1.Rows(idxRiga).Cells(4).Value = dr.Qta
        Grid1.Rows(idxRiga).Cells(5).Value = Math.Round(dr.PrezzoUn, MY_MAX_ROUND_PU)
        Grid1.Rows(idxRiga).Cells(6).Value = dr.SC1
        Grid1.Rows(idxRiga).Cells(7).Value = dr.SC2
        Grid1.Rows(idxRiga).Cells(8).Value = dr.SC3
        Grid1.Rows(idxRiga).Cells(9).Value = Math.Round(dr.PrezzoTot, MY_MAX_ROUND_PT)
        ' A row with no UM shows blank cells instead of zeros for Qta, price and discounts.
        If dr.UM = "" Then
          If Grid1.Rows(idxRiga).Cells(4).Value = 0 Then
            Grid1.Rows(idxRiga).Cells(4).Value = ""
          End If
          If Grid1.Rows(idxRiga).Cells(5).Value = 0 Then
            Grid1.Rows(idxRiga).Cells(5).Value = ""
          End If
          If Grid1.Rows(idxRiga).Cells(6).Value = 0 Then
            Grid1.Rows(idxRiga).Cells(6).Value = ""
          End If
          If Grid1.Rows(idxRiga).Cells(7).Value = 0 Then
            Grid1.Rows(idxRiga).Cells(7).Value = ""
          End If
          If Grid1.Rows(idxRiga).Cells(8).Value = 0 Then
            Grid1.Rows(idxRiga).Cells(8).Value = ""
          End If
        End If



        ' Valorizzo Combo UM
        comboCell = DirectCast(Grid1.Rows(idxRiga).Cells(3), DataGridViewComboBoxCell)
        comboCell.Value = Grid1.Rows(idxRiga).Cells(3).Value
        Grid1.Rows(idxRiga).Cells(10).Value = dr.Annotazioni
        Grid1.Rows(idxRiga).Cells(11).Value = dr.Id

        'Costi - 
        Grid1.Rows(idxRiga).Cells(12).Value = Math.Round(dr.CostoUnitario, MY_MAX_ROUND_PU)
        Grid1.Rows(idxRiga).Cells(13).Value = Math.Round(dr.CostoTotale, MY_MAX_ROUND_PU)
        ' A line with a code other than "." but no stored unit cost takes the article's
        ' UltimoCosto. Only column 12 and the in-memory record change; nothing is saved here.
        If dr.CostoUnitario = 0 And dr.CodArt <> "" And dr.CodArt <> "." Then
          '  Se Non ha costo - Carica il costo dall'articolo
          myCurrentArticolo = getDatiArticolo(dr.CodArt)
          If myCurrentArticolo IsNot Nothing Then
            dr.CostoUnitario = myCurrentArticolo.UltimoCosto
            Grid1.Rows(idxRiga).Cells(12).Value = Math.Round(dr.CostoUnitario, MY_MAX_ROUND_PU)
          End If
        End If

        idxRiga = idxRiga + 1
      Next dr
    End If
    Grid1.Refresh()
  End Sub
  '  Procedura di salvataggio Movimenti di Magazzino - From Giac
  Private Function salvaMovimentiMag() As Boolean
    ' All MOVMAG rows with this card's RifDoc are deleted first and then rewritten from the grid.
    ' Running this on every close therefore keeps one set of movements per card.
    Dim conta As Integer = 0
    Dim contaR As Integer = 0
    Dim myDettRec As DettaglioLavorazione
    Dim SQLquery As String = ""

    'Query di Delete delle righe presenti in Movmag con stesso RIFDOC
    ACCESSEseguiQuery(DreamConn, "DELETE  * FROM MOVMAG WHERE RIFDOC = '" + miaScheda.RifDoc + "'")


    'leggo ciò che ho nel Dettaglio, per ogni riga chiamo la classe per scrivere (aggiungendo il movimento pagina countscrividettaglioMovMag), quindi salvo le altrere pagine )
    For i As Integer = 0 To Grid1.RowCount - 1   ' From each
      ' Only lines with both a code and a description become stock movements.
      If Not Grid1.Rows(i).IsNewRow Then
        If Not String.IsNullOrEmpty(Grid1.Rows(i).Cells(1).Value) And Not String.IsNullOrEmpty(Grid1.Rows(i).Cells(2).Value) Then
          conta += 1
          ' CONTROLLO SE IL RECORD COMPLETO DI CAMPO RIGA
          myDettRec = valorizzaRecordDettaglio(i)
          ' Scrivo in Movimento Magazzino
          contaR += ScriviDettaglioMovMag(miaScheda, myDettRec)
        End If
      End If

    Next

    ' Success means the summed results of ScriviDettaglioMovMag reach the number of eligible rows.
    ' With no eligible rows, it returns True.
    If conta > contaR Then
      ' Errore su alcune righe non inserite
      Return False
    Else
      '  Effettuato senza problemi
      Return True
    End If

  End Function

  ''' <summary>
  '''   Eventi su Grid1
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub Grid1_UserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs) Handles Grid1.UserDeletingRow
    If Grid1.RowCount = 0 Then
      Exit Sub
    End If

    If Grid1.Rows(Grid1.CurrentRow.Index).IsNewRow Then
      Exit Sub
    End If
    Dim myPos As Integer = Grid1.CurrentRow.Index    '  Leggo Indice riga
    Dim myDelSql As String = "Delete from Ordinilav_codici where Id =" & CLng(Val(e.Row.Cells(11).Value.ToString))

    If MessageBox.Show("Confermi eliminazione del record:   " & e.Row.Cells(11).Value.ToString, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
      If ACCESSEseguiQuery(DreamConn, myDelSql) = 1 Then
        MessageBox.Show("Record Eliminato ", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      Grid1.Refresh()
      If myPos < Grid1.RowCount Then
                Grid1.CurrentCell = Grid1(0, myPos)
                Grid1.Rows(myPos).Cells(0).Selected = True
            Else
                Grid1.CurrentCell = Grid1(0, Grid1.RowCount - 1)
                Grid1.Rows(Grid1.RowCount - 1).Cells(0).Selected = True
            End If
    Else
      e.Cancel = True

    End If
  End Sub

  Private Function SalvaRiga(ByVal myRowId As Integer) As Integer
    Dim myID As Integer
    Dim myDettagliRecord As DettaglioLavorazione = valorizzaRecordDettaglio(myRowId)
    ' Id 0 marks a line that has never been saved.
    If myDettagliRecord.Id = 0 Then
      'SCRIVI NUOVO RECORD NELLA TABELLA
      myID = ScriviDettaglioLavorazione(myDettagliRecord)
      ' Storing the new Id in hidden column 11 makes the next validation of this row update the
      ' record instead of inserting a second one.
      Grid1.Rows(myRowId).Cells(11).Value = myID
    Else
      '  Altrimenti Effettua un aggiornamento
      'aggiorna Record tabella 
      AggiornaDettaglioLavorazione(myDettagliRecord)
    End If
    ' Invocare qui calcolo Intestazione testata all'inserimento

    aggiornaTotaliSchedaLavorazione(miaScheda)
    ' Marks the card so that its stock movements are rewritten on close.
    DGVhasChanged = True
    Return myID
  End Function

  Private Function valorizzaRecordDettaglio(ByVal myRowId As Integer) As DettaglioLavorazione
    Dim myDettagliRecord As New DettaglioLavorazione
    ' Informazioni Record
    myDettagliRecord.Id = Grid1.Rows(myRowId).Cells(11).Value

    ' An empty date falls back to DataScheda.
    If Grid1.Rows(myRowId).Cells(0).Value Is Nothing Or String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(0).Value) Then
      'Immetto data scheda in automatico
      myDettagliRecord.DataRiga = miaScheda.DataScheda
    Else
      myDettagliRecord.DataRiga = Convert.ToDateTime(Grid1.Rows(myRowId).Cells(0).Value)
    End If

    'NO No AGGIORNO tUTTI I CAMPI, anche nuovi 
    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(1).Value) Then
      myDettagliRecord.CodArt = ""
    Else
      myDettagliRecord.CodArt = Grid1.Rows(myRowId).Cells(1).Value
    End If

    myDettagliRecord.Descrizione = Grid1.Rows(myRowId).Cells(2).Value
    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(3).Value) Then
      myDettagliRecord.UM = ""
    Else
      myDettagliRecord.UM = Grid1.Rows(myRowId).Cells(3).Value
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(4).Value) Then
      myDettagliRecord.Qta = 0.0
    Else
      myDettagliRecord.Qta = Grid1.Rows(myRowId).Cells(4).Value
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(5).Value) Then
      myDettagliRecord.PrezzoUn = 0.0
    Else
      myDettagliRecord.PrezzoUn = Grid1.Rows(myRowId).Cells(5).Value
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(6).Value) Then
      myDettagliRecord.SC1 = 0.0
    Else
      myDettagliRecord.SC1 = Grid1.Rows(myRowId).Cells(6).Value
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(7).Value) Then
      myDettagliRecord.SC2 = 0.0
    Else
      myDettagliRecord.SC2 = Grid1.Rows(myRowId).Cells(7).Value
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(8).Value) Then
      myDettagliRecord.SC3 = 0.0
    Else
      myDettagliRecord.SC3 = Grid1.Rows(myRowId).Cells(8).Value
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(9).Value) Then
      myDettagliRecord.PrezzoTot = 0.0
    Else
      myDettagliRecord.PrezzoTot = Convert.ToDouble(Grid1.Rows(myRowId).Cells(9).Value)
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(10).Value) Then
      myDettagliRecord.Annotazioni = ""
    Else
      myDettagliRecord.Annotazioni = Grid1.Rows(myRowId).Cells(10).Value
    End If

    If String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(12).Value) Then
      myDettagliRecord.CostoUnitario = 0.0
    Else
      myDettagliRecord.CostoUnitario = Grid1.Rows(myRowId).Cells(12).Value
    End If

    ' An empty total cost leaves CostoTotale at the record's default.
    If Not String.IsNullOrEmpty(Grid1.Rows(myRowId).Cells(13).Value) Then
      myDettagliRecord.CostoTotale = Grid1.Rows(myRowId).Cells(13).Value
    End If

    myDettagliRecord.IdPratica = myIdPratica
    myDettagliRecord.annreg = miaScheda.Annreg
    myDettagliRecord.NumPra = miaScheda.NumPra

    Return myDettagliRecord
  End Function

  Private Sub frmDettaglioLavorazione_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then
      'ignore changes, restore original value
      If Grid1.CurrentCell.ColumnIndex = 1 And Grid1.CurrentCell.RowIndex = myOldGridRow Then
        Grid1.CurrentCell.Value = myOldCodArtValue
      End If
      If Grid1.CurrentCell.ColumnIndex = 2 And Grid1.CurrentCell.RowIndex = myOldGridRow Then
        Grid1.CurrentCell.Value = myOldDescValue
      End If
      
    End If
    'L'utente ha schiacciato F6 per ricerca Articolo
    If e.KeyCode = Keys.F6 Then
      ' mySearchMode stops Grid1_CellValueChanged from looking the code up again while the search
      ' writes column 1.
      mySearchMode = True
      myRowIndex = Grid1.CurrentCell.RowIndex
      Apriformricercaarticolo(" desart <>'' ")
    End If
    'L'utente ha schiacciato F8 per ricerca Articolo Tipo Manodopera
    If e.KeyCode = Keys.F8 Then
      mySearchMode = True
      myRowIndex = Grid1.CurrentCell.RowIndex
      ' F8 limits the search to codes containing MANO, while F6 lists every article with a
      ' description.
      Apriformricercaarticolo(" Codart like '%MANO%' ")
    End If
  End Sub

  ' Apre Form ricerca Articolo, e riporta i Risultati nella Griglia 
  '''  Procedura ricerca articoli in magazzino
  Private Sub Apriformricercaarticolo(ByVal myFilterCondition As String)
    ifCodArtCercato = False
    CodArtInesistente = False
    Dim f As New Frmricercaarticoloclienti
    f.sqlCondizione = myFilterCondition
    f.ShowDialog()
    ' The row is treated as found, so Grid1_RowValidating does not refuse it for an unknown code.
    ifCodArtCercato = True
    CodArtInesistente = False
    ' Vado a settare mySharedArticolo
    Grid1.Rows(myRowIndex).Cells(1).Value = IIf(IsNullOrBlank(mySharedArticolo.Codart), mySharedArticolo.Codean, mySharedArticolo.Codart)
    Grid1.Rows(myRowIndex).Cells(2).Value = mySharedArticolo.Descrizione
    Grid1.Rows(myRowIndex).Cells(3).Value = mySharedArticolo.UM
    Grid1.Rows(myRowIndex).Cells(5).Value = Math.Round(mySharedArticolo.Prezzo, MY_MAX_ROUND_PU)
    Grid1.Rows(myRowIndex).Cells(12).Value = Math.Round(mySharedArticolo.UltimoCosto, MY_MAX_ROUND_PU)
    Grid1.Rows(myRowIndex).Cells(13).Value = Math.Round(mySharedArticolo.UltimoCosto, MY_MAX_ROUND_PU)
    Grid1.CurrentCell = Grid1(4, myRowIndex)
    mySearchMode = False
  End Sub

  Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
    Close()
  End Sub

  Private Sub CmdStmpa_Click(sender As Object, e As EventArgs) Handles CmdStmpa.Click
    If MsgBox("Stampare il documento?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
      stampaDocumento(miaScheda)
    End If
  End Sub

  Private Sub ToolStripLabel2_Click(sender As Object, e As EventArgs) Handles ToolStripLabel2.Click
    mySearchMode = True
    myRowIndex = Grid1.CurrentCell.RowIndex
    Apriformricercaarticolo(" Codart Like '%MANO%' ")
  End Sub

  Private Sub ToolStripLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripLabel1.Click
    mySearchMode = True
    myRowIndex = Grid1.CurrentCell.RowIndex
    Apriformricercaarticolo(" desart <>'' ")
  End Sub

  Private Sub Grid1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles Grid1.RowsRemoved
    ' Totals and the header figures are recomputed after a row is removed, and the stock movements
    ' are rewritten on close.
    calcolaTotali()
    aggiornaTotaliSchedaLavorazione(miaScheda)
    DGVhasChanged = True
  End Sub

  Private Sub frmDettaglioLavorazione_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    'at close, macth all rows in databases
    If DGVhasChanged Then
      ' Stock movements are rewritten only when a line was recalculated, saved or removed during
      ' this session.
      If Not salvaMovimentiMag() Then
        MessageBox.Show("Attenzione! alcuni movimenti non sono stati inseriti  o nessun movimento trovato, verificare.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

      End If
    End If
  End Sub

  Private Sub Grid1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles Grid1.CellBeginEdit
    'ctl flag is changed, and old values
    Select Case e.ColumnIndex
      Case 1
        ' Remembers the value from before editing, for Escape in frmDettaglioLavorazione_KeyDown.
        myOldCodArtValue = Grid1(e.ColumnIndex, e.RowIndex).Value
        myOldGridRow = e.RowIndex
      Case 2
        myOldDescValue = Grid1(e.ColumnIndex, e.RowIndex).Value
        myOldGridRow = e.RowIndex
    End Select
  End Sub

  Private Sub Grid1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellValidated
    If e.RowIndex >= 0 And e.ColumnIndex = 0 And myGridLoaded And Not String.IsNullOrEmpty(Grid1.Rows(e.RowIndex).Cells(DataRiga.Name).EditedFormattedValue) Then
      'formatta data inserita
      Dim myDataObj As DateTime = Grid1.Rows(e.RowIndex).Cells(DataRiga.Name).EditedFormattedValue
      ' The date is stored back as an invariant dd/MM/yyyy string, the same shape Grid1_RowsAdded
      ' uses.
      Dim myDataString As String = myDataObj.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
      Grid1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = myDataString
    End If
    'CONTROLLA SE CODICE ARTICOLO INESISTENTE
    If e.RowIndex >= 0 And e.ColumnIndex = 1 And ifCodArtCercato And Not String.IsNullOrEmpty(Grid1.Rows(e.RowIndex).Cells(CodArt.Name).EditedFormattedValue) Then
      If CodArtInesistente Then
        MessageBox.Show("CodArt Inesistente!")
      End If
    End If
    If e.RowIndex >= 0 And e.ColumnIndex = 1 And String.IsNullOrEmpty(Grid1.Rows(e.RowIndex).Cells(CodArt.Name).EditedFormattedValue) Then
      ' Clearing a previously filled code empties description, UM, price and both costs of the
      ' edited row; the lookup flags are then reset.
      If myOldCodArtValue <> "" And ifCodArtCercato Then
        Grid1.Rows(e.RowIndex).Cells(2).Value = ""
        Grid1.Rows(e.RowIndex).Cells(3).Value = ""
        Grid1.Rows(e.RowIndex).Cells(5).Value = ""
        Grid1.Rows(e.RowIndex).Cells(12).Value = ""
        Grid1.Rows(e.RowIndex).Cells(13).Value = ""
      End If
      If ifCodArtCercato Then
        ifCodArtCercato = False
        CodArtInesistente = False
      End If
    End If
  End Sub

  Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click

  End Sub
End Class
