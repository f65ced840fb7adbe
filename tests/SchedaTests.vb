''' <summary>
''' Drives the work-order card form from the list view, then checks the grid and the ordinilav
''' table. Each test runs its form work inside InUI. Before the button click that opens a dialog,
''' the test passes Rispondi the handlers for that dialog, listed in the order the dialogs are
''' expected to appear. The handlers then fill in the card and save or close it. After the UI block,
''' Messaggi is compared with the captions and texts shown during the run, and Righe and Valore
''' query the database directly. Cards 1 and 2 already exist, so a new card gets number 3.
''' </summary>
Public Class SchedaTests
    Inherits Banco

    ''' <summary>
    ''' Saving a new card with only the code letter, name, plate and one request must create card 3,
    ''' show it in the first grid row with state Aperto, and store it.
    ''' </summary>
    <Fact>
    Sub NuovaSchedaCompareNellaListaColSuoNumero()
        InUI(Sub()
                 Dim vista = ApriVista()
                 ' Compila only builds the handler; it runs when CmdNuovo opens the card, so
                 ' Rispondi must be called before the click.
                 Rispondi(Compila(Of frmLavorazione)(Sub(scheda)
                                                         scheda.txtAlfanum.Text = "B"
                                                         scheda.txtNominativo.Text = "Gialli Carla"
                                                         scheda.txtTarga.Text = "ZZ999ZZ"
                                                         scheda.txtRichiesta1.Text = "Cambio gomme"
                                                         ' Unchecking the delivery-date picker is what makes
                                                         ' data_cons end up as DBNull, while the card date is
                                                         ' stored as today at midnight.
                                                         scheda.dtpDataConsegna.Checked = False
                                                         scheda.cmdSalva.PerformClick()
                                                     End Sub))
                 vista.CmdNuovo.PerformClick()
                 ' The two existing cards plus the new one give 3.
                 Assert.Equal("3 records", vista.lblNumRecords.Text)
                 ' DoEvents lets pending grid updates run before the first row is read.
                 Application.DoEvents()
                 Dim riga = vista.Grid1.Rows(0)
                 Assert.Equal({"B", "3", "Gialli Carla", "ZZ999ZZ", "Aperto"}, {riga.Cells("Alfanum").Value, riga.Cells("Numpra").Value.ToString(), riga.Cells("Nominativo").Value, riga.Cells("Targa").Value, riga.Cells("Stato").Value})
             End Sub)
        Assert.Equal({"Nuova Scheda Lavorazione"}, Messaggi)
        ' Fields left empty on the form are saved as empty strings, not nulls; only the unchecked
        ' delivery date becomes DBNull.
        Assert.Equal({CObj(""), "", "Cambio gomme", "", Today.ToString("yyyy-MM-dd 00:00:00"), DBNull.Value}, Righe("select codconto, telefoni, richiesta1, richiesta6, data, data_cons from ordinilav where praticaid = 3")(0))
    End Sub

    ''' <summary>
    ''' Editing card 1 must change model and state but leave dates, totals, margin and customer
    ''' exactly as read beforehand, and keep its two code rows.
    ''' </summary>
    <Fact>
    Sub ModificaCambiaLaTestataETieneITotali()
        Dim prima = Righe("select data, data_cons, tot_costi, tot_ricavi, tot_margine, perc_margine, codconto, nominativo from ordinilav where praticaid = 1")(0)
        InUI(Sub()
                 Dim vista = ApriVista()
                 Rispondi(Compila(Of frmLavorazione)(Sub(scheda)
                                                         scheda.txtModello.Text = "Panda Cross"
                                                         ' The card's state combo takes the statiEnum value
                                                         ' directly, while the list filter combo below uses 1
                                                         ' + the value, because that combo has an extra first
                                                         ' entry (Tutti after a reset).
                                                         scheda.cmbStato.SelectedIndex = statiEnum.Sospeso
                                                         scheda.cmdSalva.PerformClick()
                                                     End Sub))
                 vista.Grid1.CurrentCell = vista.Grid1.Rows(1).Cells(0)
                 vista.cmdModifica.PerformClick()
                 Assert.Equal("Panda Cross", vista.Grid1.Rows(1).Cells("Modello").Value)

                 ' Filtering on Sospeso must now find only card 1.
                 vista.cmbStato.SelectedIndex = 1 + statiEnum.Sospeso
                 vista.CmdEstrai.PerformClick()
                 Assert.Equal("1 records", vista.lblNumRecords.Text)
                 Rispondi(Compila(Of frmLavorazione)(Sub(scheda)
                                                         scheda.cmbStato.SelectedIndex = statiEnum.Aperto
                                                         scheda.cmdSalva.PerformClick()
                                                     End Sub))
                 ' Setting card 1 back to Aperto while the Sospeso filter is active makes the
                 ' refreshed list drop it, giving 0 records.
                 vista.cmdModifica.PerformClick()
                 Assert.Equal("0 records", vista.lblNumRecords.Text)
             End Sub)
        Assert.Equal({"Modifica Scheda Lavorazione ==> ID [1]", "Modifica Scheda Lavorazione ==> ID [1]"}, Messaggi)
        Assert.Equal(prima, Righe("select data, data_cons, tot_costi, tot_ricavi, tot_margine, perc_margine, codconto, nominativo from ordinilav where praticaid = 1")(0))
        ' esito stays 0, so changing the state combo does not mark the card as terminated.
        Assert.Equal(0L, Valore("select esito from ordinilav where praticaid = 1"))
        Assert.Equal(2L, Valore("select count(*) from ordinilav_codici where praticaid = 1"))
    End Sub

    ''' <summary>
    ''' Validating the account code fills the customer fields, and an unknown code is rejected.
    ''' Validating the plate fills in the vehicle and its owner. Saving with a blank name keeps the
    ''' form open, and nothing gets stored.
    ''' </summary>
    <Fact>
    Sub ClienteDaContoEDaTargaRifiutiSenzaConteONome()
        Dim letti As New List(Of String())
        InUI(Sub()
                 Dim vista = ApriVista()
                 Rispondi(Compila(Of frmLavorazione)(Sub(scheda)
                                                         scheda.txtCodConto.Text = "010400002"
                                                         ' ValidateChildren raises the Validating events that
                                                         ' run the lookup; setting Text alone does not.
                                                         scheda.ValidateChildren()
                                                         letti.Add({scheda.txtNominativo.Text, scheda.txtIndirizzo.Text, scheda.txtCitta.Text, scheda.txtTelefono.Text, scheda.txtCellulare.Text})
                                                         ' An unknown code shows an error, and the field
                                                         ' falls back to the previous valid code with the
                                                         ' name unchanged, as letti(1) shows.
                                                         scheda.txtCodConto.Text = "999"
                                                         scheda.ValidateChildren()
                                                         letti.Add({scheda.txtCodConto.Text, scheda.txtNominativo.Text})
                                                         ' The Premi(DialogResult.OK) that follows answers
                                                         ' the error box for the unknown code; the handlers
                                                         ' are used up in order across both CmdNuovo clicks.
                                                         scheda.cmdChiudi.PerformClick()
                                                     End Sub),
                          Premi(DialogResult.OK),
                          Compila(Of frmLavorazione)(Sub(scheda)
                                                         scheda.txtTarga.Text = "AB123CD"
                                                         scheda.ValidateChildren()
                                                         letti.Add({scheda.txtProdotto.Text, scheda.txtModello.Text, scheda.txtTelaio.Text, scheda.nudKm.Value.ToString(), scheda.dtpDataAcq.Value.ToString("dd/MM/yyyy"), scheda.txtCodConto.Text, scheda.txtNominativo.Text, scheda.txtCitta.Text})
                                                         ' A name made only of a space counts as missing, so
                                                         ' the save is refused and the card stays visible.
                                                         scheda.txtNominativo.Text = " "
                                                         scheda.cmdSalva.PerformClick()
                                                         letti.Add({scheda.Visible.ToString()})
                                                         scheda.cmdChiudi.PerformClick()
                                                     End Sub),
                          Premi(DialogResult.OK))
                 vista.CmdNuovo.PerformClick()
                 vista.CmdNuovo.PerformClick()
             End Sub)
        Assert.Equal({"Bianchi Srl", "Corso Italia 5 10121", "Torino (TO)", "011 7654321", ""}, letti(0))
        Assert.Equal({"010400002", "Bianchi Srl"}, letti(1))
        Assert.Equal({"Fiat", "Panda", "ZFA31200000123456", "45000", "10/05/2020", "010400001", "Rossi Mario", "Milano (MI)"}, letti(2))
        Assert.Equal({"True"}, letti(3))
        Assert.Equal({"Nuova Scheda Lavorazione", "Il codice conto 999 non esiste!", "Nuova Scheda Lavorazione", "Inserire il nominativo del cliente!"}, Messaggi)
        ' Neither card was saved, so only the two existing cards remain.
        Assert.Equal(2L, Valore("select count(*) from ordinilav"))
    End Sub

End Class
