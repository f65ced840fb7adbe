Public Class frmLavorazione

    Public myIdPratica As Integer                                 ' 0 = nuova scheda, altrimenti la scheda da modificare

    Dim miaScheda As New SchedaLavorazione
    Dim myCodContoCercato As String = ""
    Dim myTargaCercata As String = ""
    Dim myAnnoNumPra As Integer

    Private Sub frmLavorazione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbStato.Items.AddRange([Enum].GetNames(GetType(statiEnum)))
        If myIdPratica <> 0 Then
            ' The card is rewritten whole on save, so the fields this form does not show (end date,
            ' costs, revenue, margin) go back as they were read.
            miaScheda = getDatiLavorazione(myIdPratica)
            miaScheda.Id = myIdPratica
            Me.Text = "Modifica Scheda Lavorazione ==> ID [" & myIdPratica.ToString() & "]"
        Else
            miaScheda.DataScheda = Date.Today
            miaScheda.DataConsegna = Date.Today
            miaScheda.Cliente = New SchedaCliente
            miaScheda.Prodotto = New SchedaProdotto With {.DataAcq = Date.Today}
        End If
        With miaScheda
            txtAlfanum.Text = .Alfanum
            nudNumPra.Value = .NumPra
            dtpDataScheda.Value = .DataScheda
            dtpDataConsegna.Checked = .DataConsegna <> Date.MinValue
            If dtpDataConsegna.Checked Then dtpDataConsegna.Value = .DataConsegna
            cmbStato.SelectedIndex = .Status
            chkPreventivo.Checked = .sePreventivo
            txtAnnotazioni.Text = .Annotazioni
            txtCodConto.Text = .Cliente.CodConto
            myCodContoCercato = txtCodConto.Text
            MostraCliente(.Cliente)
            txtNsRif.Text = .Cliente.NsRif
            txtTarga.Text = .Prodotto.Targa
            MostraProdotto(.Prodotto)
            For i = 0 To 5
                Richieste(i).Text = .RichiesteCliente(i)
            Next
        End With
        dtpDataScheda_ValueChanged(Nothing, Nothing)
    End Sub

    Private Function Richieste() As TextBox()
        Return {txtRichiesta1, txtRichiesta2, txtRichiesta3, txtRichiesta4, txtRichiesta5, txtRichiesta6}
    End Function

    Private Sub MostraCliente(ByVal cliente As SchedaCliente)
        txtNominativo.Text = cliente.Nominativo
        txtIndirizzo.Text = cliente.Indirizzo
        txtCitta.Text = cliente.Citta
        txtTelefono.Text = cliente.Telefono
        txtCellulare.Text = cliente.Cellulare
    End Sub

    Private Sub MostraProdotto(ByVal prodotto As SchedaProdotto)
        txtProdotto.Text = prodotto.Prodotto
        txtModello.Text = prodotto.Modello
        txtTelaio.Text = prodotto.Telaio
        nudKm.Value = prodotto.KM
        dtpDataAcq.Value = CDate(prodotto.DataAcq)
        chkGaranzia.Checked = prodotto.inGaranzia
    End Sub

    ''' <summary>
    ''' Runs one query with one value bound to it on the ERP database.
    ''' </summary>
    Private Function LeggiValore(ByVal strsql As String, ByVal valore As Object) As Object
        Using conn As New System.Data.OleDb.OleDbConnection(DreamConn)
            conn.Open()
            Dim cmd As New System.Data.OleDb.OleDbCommand(strsql, conn)
            cmd.Parameters.AddWithValue("@VALORE", valore)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Sub dtpDataScheda_ValueChanged(sender As Object, e As EventArgs) Handles dtpDataScheda.ValueChanged
        ' A new card takes the number after the highest one of its year.
        If myIdPratica = 0 AndAlso dtpDataScheda.Value.Year <> myAnnoNumPra Then
            myAnnoNumPra = dtpDataScheda.Value.Year
            Dim massimo = LeggiValore("select max(numpra) from ordinilav where annreg = @ANNREG", myAnnoNumPra)
            nudNumPra.Value = If(IsDBNull(massimo), 0, CInt(massimo)) + 1
        End If
    End Sub

    ''' <summary>
    ''' A confirmed account code fills the customer from PIACON. getDatiCliente reads its first row
    ''' unchecked, so the code is looked up first and an unknown one is refused.
    ''' </summary>
    Private Sub txtCodConto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCodConto.Validating
        Dim codice = txtCodConto.Text.Trim()
        If codice = "" OrElse codice = myCodContoCercato Then Return
        If CInt(LeggiValore("select count(*) from piacon where rifconto = @RIFCONTO", codice)) = 0 Then
            MessageBox.Show("Il codice conto " & codice & " non esiste!", "Cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtCodConto.Text = myCodContoCercato
            e.Cancel = True
            Return
        End If
        myCodContoCercato = codice
        MostraCliente(getDatiCliente(codice))
    End Sub

    ''' <summary>
    ''' On a new card, a plate already seen on an earlier card brings back its vehicle and customer.
    ''' </summary>
    Private Sub txtTarga_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTarga.Validating
        Dim targa = txtTarga.Text.Trim()
        If myIdPratica <> 0 OrElse targa = "" OrElse targa = myTargaCercata Then Return
        myTargaCercata = targa
        Dim idPrecedente = getIdDatiTarga(targa)
        If idPrecedente = 0 Then Return
        MostraProdotto(getDatiTarga(targa))
        Dim cliente = getDatiLavorazione(idPrecedente).Cliente
        txtCodConto.Text = cliente.CodConto
        myCodContoCercato = cliente.CodConto
        MostraCliente(cliente)
    End Sub

    Private Sub cmdSalva_Click(sender As Object, e As EventArgs) Handles cmdSalva.Click
        ' A code or plate typed and not yet confirmed is looked up before saving.
        If Not Me.ValidateChildren() Then Return
        If txtNominativo.Text.Trim() = "" Then
            MessageBox.Show("Inserire il nominativo del cliente!", "Cliente", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        With miaScheda
            .Alfanum = txtAlfanum.Text
            .NumPra = nudNumPra.Value
            .DataScheda = dtpDataScheda.Value.Date
            .DataConsegna = If(dtpDataConsegna.Checked, dtpDataConsegna.Value.Date, Nothing)
            .Status = cmbStato.SelectedIndex
            .sePreventivo = chkPreventivo.Checked
            .Annotazioni = txtAnnotazioni.Text
            .Cliente.CodConto = txtCodConto.Text.Trim()
            .Cliente.Nominativo = txtNominativo.Text
            .Cliente.Indirizzo = txtIndirizzo.Text
            .Cliente.Citta = txtCitta.Text
            .Cliente.Telefono = txtTelefono.Text
            .Cliente.Cellulare = txtCellulare.Text
            .Cliente.NsRif = txtNsRif.Text
            .Prodotto.Targa = txtTarga.Text.Trim()
            .Prodotto.Prodotto = txtProdotto.Text
            .Prodotto.Modello = txtModello.Text
            .Prodotto.Telaio = txtTelaio.Text
            .Prodotto.KM = nudKm.Value
            .Prodotto.DataAcq = dtpDataAcq.Value.Date
            .Prodotto.inGaranzia = chkGaranzia.Checked
            For i = 0 To 5
                .RichiesteCliente(i) = Richieste(i).Text
            Next
        End With
        ' Both save functions have already shown their error; the form then stays open.
        If myIdPratica <> 0 Then
            If Not aggiornaSchedaLavorazione(miaScheda) Then Return
        ElseIf ScriviSchedaLavorazione(miaScheda) = 0 Then
            Return
        End If
        Me.Close()
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

End Class
