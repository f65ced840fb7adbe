''' <summary>
''' The detail window. Mono's DataGridView, the runtime here, never marks the cell being edited as
''' dirty and never raises RowValidating nor UserDeletingRow; Digita, Lascia and Elimina do what the
''' .NET DataGridView does when a user types in a cell, leaves a row or deletes one, so that the
''' window's own handlers run as they do on Windows.
''' </summary>
Public Class DettaglioTests
    Inherits Banco

    ''' <summary>
    ''' Writes the grid's private isCurrentCellDirty field by reflection; on a grid without that
    ''' field GetField returns Nothing and SetValue throws.
    ''' </summary>
    Private Shared Sub Sporca(griglia As DataGridView, sporca As Boolean)
        GetType(DataGridView).GetField("isCurrentCellDirty", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(griglia, sporca)
    End Sub

    ''' <summary>
    ''' Calls a control's protected On… method by name, so the handlers attached to that event run
    ''' as they do when the control raises it.
    ''' </summary>
    Private Shared Sub Solleva(controllo As Control, metodo As String, argomenti As EventArgs)
        controllo.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(controllo, {argomenti})
    End Sub

    ''' <summary>
    ''' The edit is committed with the dirty flag set so the cell validation handlers see it; when
    ''' one refuses the value, EndEdit returns False and the edit is cancelled, keeping the cell's
    ''' earlier value.
    ''' </summary>
    Private Shared Sub Digita(griglia As DataGridView, riga As Integer, colonna As Integer, testo As String)
        griglia.CurrentCell = griglia(colonna, riga)
        griglia.BeginEdit(True)
        griglia.EditingControl.Text = testo
        Sporca(griglia, True)
        If Not griglia.EndEdit() Then griglia.CancelEdit()
        Sporca(griglia, False)
    End Sub

    ''' <summary>
    ''' Leaves the current row, once edited, for the given one; False when the window keeps it.
    ''' </summary>
    Private Shared Function Lascia(griglia As DataGridView, versoRiga As Integer) As Boolean
        ' The row counts as edited only while RowValidating runs; the move to column 0 of the
        ' other row happens only if no handler cancelled.
        Dim evento As New DataGridViewCellCancelEventArgs(griglia.CurrentCell.ColumnIndex, griglia.CurrentCell.RowIndex)
        Sporca(griglia, True)
        Solleva(griglia, "OnRowValidating", evento)
        Sporca(griglia, False)
        If Not evento.Cancel Then griglia.CurrentCell = griglia(0, versoRiga)
        Return Not evento.Cancel
    End Function

    ''' <summary>
    ''' Removes the row only when the window's UserDeletingRow handler does not cancel; its
    ''' confirmation dialog takes the next queued answer.
    ''' </summary>
    Private Shared Sub Elimina(griglia As DataGridView, riga As Integer)
        griglia.CurrentCell = griglia(0, riga)
        Dim evento As New DataGridViewRowCancelEventArgs(griglia.Rows(riga))
        Solleva(griglia, "OnUserDeletingRow", evento)
        If Not evento.Cancel Then griglia.Rows.RemoveAt(riga)
    End Sub

    Private Shared Sub Tasto(dettaglio As frmDettaglioLavorazione, tasto As Keys)
        Solleva(dettaglio, "OnKeyDown", New KeyEventArgs(tasto))
    End Sub

    ''' <summary>
    ''' Cell values at the given column indexes, in that order.
    ''' </summary>
    Private Shared Function Valori(riga As DataGridViewRow, ParamArray colonne As Integer()) As Object()
        Return colonne.Select(Function(c) riga.Cells(c).Value).ToArray()
    End Function

    ''' <summary>
    ''' Operator code for ApriVista and the way the detail window is opened; the first test changes
    ''' both before its second Dettaglio.
    ''' </summary>
    Private Operatore As String = "01"
    Private Apri As Action(Of FrmVistaLavorazioni) = Sub(vista) vista.cmdDettagli.PerformClick()

    ''' <summary>
    ''' Opens the detail window of a card from the main window (Dettagli, or Apri), runs azione on it, then
    ''' closes it; the other answers are the dialogs azione opens.
    ''' </summary>
    Private Sub Dettaglio(id As Integer, azione As Action(Of frmDettaglioLavorazione), ParamArray risposte As Action(Of Form)())
        ' Making the card's row current is what makes the main window open that card. The detail
        ' window's answer is queued first because it is the first dialog to appear; the later
        ' answers go, in order, to the dialogs azione opens.
        InUI(Sub()
                 Dim vista = ApriVista(Operatore)
                 vista.Grid1.CurrentCell = Riga(vista, id).Cells(0)
                 Rispondi(Compila(Of frmDettaglioLavorazione)(Sub(dettaglio)
                                                                  azione(dettaglio)
                                                                  ' This click ends the detail window; a dialog it
                                                                  ' opens takes the next queued answer, or Cancel when
                                                                  ' none is left.
                                                                  dettaglio.ToolStripButton1.PerformClick()
                                                              End Sub))
                 Rispondi(risposte)
                 Apri(vista)
             End Sub)
    End Sub

    <Fact>
    Sub DettagliMostranoTestataERigheSecondoLOperatore()
        Dim letti As New List(Of Object())
        Dim mostra = Sub(d As frmDettaglioLavorazione)
                         letti.Add({d.txtNumDoc.Text, d.txtCliente.Text, d.txtCodCliente.Text, d.lblAuto.Text, d.txtTarga.Text, d.txtDataScheda.Text, d.txtDataCons.Text, d.txtStato.Text, d.CheckBox1.Checked, d.CheckBox2.Checked})
                         letti.Add(Valori(d.Grid1.Rows(1), 1, 2, 3, 4, 5, 9, 11, 12, 13))
                         letti.Add({d.Grid1.RowCount, d.GroupBox4.Visible, d.GroupBox5.Visible, d.Grid1.Columns(12).Visible, d.Grid1.Columns(13).Visible, d.txtTotale.Text, d.txtTotCosti.Text, d.txtMargine.Text, d.txtPerMargine.Text, d.txtTotale2.Text})
                     End Sub
        ' Card 1 has two saved rows plus the empty new-entry row, hence RowCount 3; row 1 is 1.5 ×
        ' 40 = 60 revenue and 1.5 × 22 = 33 cost, with record id 2 in column 11.
        Dettaglio(1, mostra)
        Assert.Equal({CObj("A-000001"), "Rossi Mario", "010400001", "Fiat Panda", "AB123CD", Today.AddDays(1 - Today.Day).ToString("dd/MM/yyyy"), Today.AddDays(8 - Today.Day).ToString("dd/MM/yyyy"), "Aperto", False, False}, letti(0))
        Assert.Equal({CObj("MANO01"), "Manodopera meccanica", "H", 1.5, 40.0, 60.0, 2, 22.0, 33.0}, letti(1))
        ' Revenue 72.5 less cost 40.2 gives margin 32.3, and the percentage is the margin over the
        ' cost.
        Assert.Equal({CObj(3), True, False, True, True, 72.5.ToString("C2"), 40.2.ToString("C2"), 32.3.ToString("C2"), (32.3 / 40.2).ToString("P"), 72.5.ToString("C2")}, letti(2))

        ' Status 3 and -1, Jet's True, in both Yes/No columns must read back as Sospeso with both
        ' boxes ticked.
        Righe("update ordinilav set esito = 3, preventivo = -1, garanzia = -1 where praticaid = 1")
        Operatore = "02"
        Apri = Sub(vista) Solleva(vista.Grid1, "OnDoubleClick", EventArgs.Empty)
        Dettaglio(1, mostra)
        Assert.Equal({"Sospeso", True, True}, letti(3).Skip(7))
        ' Operator 02 gets GroupBox5 instead of GroupBox4 and no cost columns, while the revenue
        ' total stays.
        Assert.Equal({False, True, False, False}, letti(5).Skip(1).Take(4))
        Assert.Equal(72.5.ToString("C2"), letti(5)(9))
    End Sub

    <Fact>
    Sub RigaCercataCalcolataESalvataSullaScheda()
        Dim letti As New List(Of Object())
        Dettaglio(2, Sub(d)
                         Digita(d.Grid1, 0, 0, Today.ToString("dd/MM/yyyy"))
                         ' The barcode stays in the code column while description, unit, price
                         ' 12.5 and cost 7.2 come from the article it names.
                         Digita(d.Grid1, 0, 1, "8001234567890")
                         letti.Add(Valori(d.Grid1.Rows(0), 1, 2, 3, 5, 12))
                         Digita(d.Grid1, 0, 4, "2")
                         Digita(d.Grid1, 0, 5, "50")
                         Digita(d.Grid1, 0, 6, "10")
                         Digita(d.Grid1, 0, 7, "10")
                         ' 2 × 50 = 100, less 10% is 90, less 10% is 81; cost 2 × 7.2 = 14.4;
                         ' margin 66.6 over 14.4. Leaving the row saves it, and column 11 takes
                         ' the new record id 3.
                         letti.Add({Lascia(d.Grid1, 1), d.Grid1(9, 0).Value, d.Grid1(13, 0).Value, d.Grid1(11, 0).Value, d.txtTotale.Text, d.txtPerMargine.Text})
                         letti.Add(Righe("select id, qta, valoreun, sc1, sc2, sc3, vnetto, unmis, costo, costoorig, datrig from ordinilav_codici where praticaid = 2").Single())
                         Digita(d.Grid1, 0, 4, "3")
                         letti.Add({Lascia(d.Grid1, 1)})
                     End Sub)
        Assert.Equal({CObj("8001234567890"), "Filtro olio", "NR", 12.5, 7.2}, letti(0))
        Assert.Equal({CObj(True), 81.0, 14.4, 3, 81.0.ToString("C2"), (66.6 / 14.4).ToString("P")}, letti(1))
        ' The typed price 50 replaced the article's 12.5, and the row date is stored as the
        ' sortable text the OleDb layer writes.
        Assert.Equal({CObj(3L), 2.0, 50.0, 10.0, 10.0, 0.0, 81.0, "NR", 7.2, 14.4, Today.ToString("yyyy-MM-dd 00:00:00")}, letti(2))
        ' Leaving the edited row again updates record 3 instead of adding one: 3 × 50 × 0.9 × 0.9
        ' = 121.5, 3 × 7.2 = 21.6, and the card totals follow, with the percentage kept as a
        ' fraction.
        Assert.Equal({CObj(3L), 3.0, 121.5, 21.6}, Righe("select id, qta, vnetto, costoorig from ordinilav_codici where praticaid = 2").Single())
        Assert.Equal({CObj(121.5), 21.6, 99.9, 99.9 / 21.6}, Righe("select tot_ricavi, tot_costi, tot_margine, perc_margine from ordinilav where praticaid = 2").Single())
    End Sub

    <Fact>
    Sub RigaSalvataEliminataDopoConferma()
        ' A stock movement under card 1's document reference, for the article of the row deleted
        ' below.
        Righe("insert into movmag (codart, rifdoc) values ('FILTRO01', '" & Today.Year & "ZZ00000001')")
        Dim conteggi As New List(Of Integer)
        Dettaglio(1, Sub(d)
                         ' Both calls hit row 0: the first confirmation is answered No, so the
                         ' same row is still there for the second, answered Yes, and the OK
                         ' answers the deletion notice.
                         Elimina(d.Grid1, 0)
                         Elimina(d.Grid1, 0)
                         conteggi.Add(d.Grid1.RowCount)
                     End Sub, Premi(DialogResult.No), Premi(DialogResult.Yes), Premi(DialogResult.OK))
        Dettaglio(1, Sub(d) conteggi.Add(d.Grid1.RowCount))
        Assert.Equal({2, 2}, conteggi)
        Assert.Equal({"Confermi eliminazione del record:   1", "Confermi eliminazione del record:   1", "Record Eliminato "}, Messaggi.Where(Function(m) Not m.StartsWith("Modifica")))
        Assert.Equal({CObj(2L), 60.0}, Righe("select id, vnetto from ordinilav_codici where praticaid = 1").Single())
        Assert.Equal({CObj(60.0), 33.0}, Righe("select tot_ricavi, tot_costi from ordinilav where praticaid = 1").Single())
        ' After the deletion and close, the movements hold only the surviving MANO01 row; the
        ' seeded FILTRO01 one is gone.
        Assert.Equal({"MANO01"}, Righe("select codart from movmag").Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Sub ArticoloCercatoConF6RiempieLaRiga()
        Dim letti As New List(Of Object())
        Dettaglio(2, Sub(d)
                         Digita(d.Grid1, 0, 0, Today.ToString("dd/MM/yyyy"))
                         d.Grid1.CurrentCell = d.Grid1(0, 0)
                         ' F6 opens the article search, answered below: five articles, two after
                         ' filtering on olio; picking the second fills row 0 and moves the current
                         ' cell to column 4, the quantity.
                         Tasto(d, Keys.F6)
                         letti.Add(Valori(d.Grid1.Rows(0), 1, 2, 3, 5, 12))
                         letti.Add({d.Grid1.CurrentCell.ColumnIndex})
                         Digita(d.Grid1, 1, 0, Today.ToString("dd/MM/yyyy"))
                         Digita(d.Grid1, 1, 1, "FILTRO01")
                         ' Clearing the code of row 1 empties its article fields, and row 0 keeps
                         ' what the search put there.
                         Digita(d.Grid1, 1, 1, "")
                         letti.Add(Valori(d.Grid1.Rows(0), 1, 2, 3, 5, 12))
                         letti.Add(Valori(d.Grid1.Rows(1), 2, 3, 5, 12, 13))
                     End Sub,
                     Compila(Of Frmricercaarticoloclienti)(Sub(ricerca)
                                                               letti.Add({ricerca.Grid1.RowCount})
                                                               ricerca.txtcommessa.Text = "olio"
                                                               ricerca.ToolStripButton2.PerformClick()
                                                               letti.Add(ricerca.Grid1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("CodArt").Value).ToArray())
                                                               ricerca.Grid1.CurrentCell = ricerca.Grid1(0, 1)
                                                               ricerca.cmdOK.PerformClick()
                                                           End Sub))
        Assert.Equal({CObj(5)}, letti(0))
        Assert.Equal({"FILTRO01", "OLIO5W30"}, letti(1))
        Assert.Equal({CObj("OLIO5W30"), "Olio motore 5W30", "LT", 9.9, 5.1}, letti(2))
        Assert.Equal({CObj(4)}, letti(3))
        Assert.Equal(letti(2), letti(4))
        Assert.Equal({"", "", "", "", ""}, letti(5))
    End Sub

    <Fact>
    Sub MovimentiRiscrittiAllaChiusuraDopoUnaModifica()
        Righe("insert into movmag (codart, rifdoc) values ('VECCHIO', '" & Today.Year & "ZZ00000001')")
        ' Opening and closing with no change leaves the seeded movement alone.
        Dettaglio(1, Sub(d) Application.DoEvents())
        Assert.Equal(1L, Valore("select count(*) from movmag"))
        Dettaglio(1, Sub(d)
                         Digita(d.Grid1, 1, 4, "2")
                         Lascia(d.Grid1, 2)
                     End Sub)
        Dim data = Today.AddDays(1 - Today.Day).ToString("yyyy-MM-dd 00:00:00")
        ' After an edit, closing rewrites the card's movements from its rows only: VECCHIO is
        ' gone, and costoun takes each row's unit price, not its cost, e.g. MANO01 at 2 × 40 = 80.
        Assert.Equal({New Object() {"010400001", "1", data, "FILTRO01", "Filtro olio", "2", 1.0, 12.5, 12.5, Today.Year.ToString(), "1", Today.Year & "ZZ00000001"},
                      New Object() {"010400001", "1", data, "MANO01", "Manodopera meccanica", "2", 2.0, 40.0, 80.0, Today.Year.ToString(), "1", Today.Year & "ZZ00000001"}},
                     Righe("select codcf, numdoc, datdoc, codart, desart, segno, quanti, costoun, totale, anndoc, docrif, rifdoc from movmag order by id"))
    End Sub

    <Fact>
    Sub ScontiInCascataArrotondatiEMargineSulCosto()
        Dim letti As New List(Of Object())
        Dettaglio(2, Sub(d)
                         Digita(d.Grid1, 0, 0, Today.ToString("dd/MM/yyyy"))
                         Digita(d.Grid1, 0, 2, "Ricambio")
                         Digita(d.Grid1, 0, 4, "1.5")
                         ' Both separators must read as the decimal point. Each discount is
                         ' applied and rounded to cents in turn: 1.5 × 19.99 = 29.985 → 29.99,
                         ' less 12.5% → 26.24, less 7.25% → 24.34, less 3% → 23.61, where one
                         ' rounding at the end gives 23.60.
                         Digita(d.Grid1, 0, 5, "19,99")
                         Digita(d.Grid1, 0, 6, "12,5")
                         Digita(d.Grid1, 0, 7, "7.25")
                         Digita(d.Grid1, 0, 8, "3")
                         ' Column 12 is the unit cost, so column 13 holds 1.5 × 10 = 15 and the
                         ' margin is 23.61 − 15 = 8.61.
                         Digita(d.Grid1, 0, 12, "10")
                         letti.Add(Valori(d.Grid1.Rows(0), 4, 9, 13))
                         letti.Add({d.txtTotale.Text, d.txtTotCosti.Text, d.txtMargine.Text, d.txtPerMargine.Text})
                     End Sub)
        Assert.Equal({CObj(1.5), 23.61, 15.0}, letti(0))
        Assert.Equal({23.61.ToString("C2"), 15.0.ToString("C2"), 8.61.ToString("C2"), (8.61 / 15).ToString("P")}, letti(1))
    End Sub

    <Fact>
    Sub RigheRifiutate()
        Dim lasciate As New List(Of Boolean)
        Dim prova = Sub(celle As String())
                        Dettaglio(2, Sub(d)
                                         Digita(d.Grid1, 0, 0, Today.ToString("dd/MM/yyyy"))
                                         For i = 0 To celle.Length - 1 Step 2
                                             Digita(d.Grid1, 0, CInt(celle(i)), celle(i + 1))
                                         Next
                                         lasciate.Add(Lascia(d.Grid1, 1))
                                     End Sub)
                        ' Separates each attempt's messages; every attempt opens and closes its
                        ' own window.
                        Messaggi.Add("--")
                    End Sub
        prova({"1", "NONESISTE"})
        prova({"4", "1", "5", "10"})
        prova({"2", "Ricambio", "5", "10"})
        prova({"2", "Ricambio", "4", "1", "5", "10"})
        ' Discount 150 is refused on the cell, a later 100 raises no message, text in the quantity
        ' is refused, a date before the card date is refused, and leaving the row still finds no
        ' description.
        prova({"6", "150", "6", "100", "4", "abc", "0", "01/01/2020"})
        Assert.Equal({False, False, False, False, False}, lasciate)
        Assert.Equal({"Il codice articolo inserito è inesistente!", "--",
                      "Valorizzare la descrizione!", "--",
                      "Inserire valore numerico a QTA per un prezzo valorizzato", "--",
                      "Inserire Unita di misura", "--",
                      "Valore sconto deve essere minore di 100%", "Inserire un valore numerico",
                      "La data non può essere antecedente alla data scheda <" & Today.AddDays(1 - Today.Day).ToString("dd/MM/yyyy") & ">", "Valorizzare la descrizione!", "--"},
                     Messaggi.Where(Function(m) Not m.StartsWith("Modifica")))
        Assert.Equal(0L, Valore("select count(*) from ordinilav_codici where praticaid = 2"))
    End Sub

    <Fact>
    Sub CondizioniERispostaDellaRicerca()
        Dim letti As New List(Of Object())
        Dim elenco = Function(ricerca As Frmricercaarticoloclienti) ricerca.Grid1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("CodArt").Value).ToArray()
        Dettaglio(2, Sub(d)
                         Digita(d.Grid1, 0, 0, Today.ToString("dd/MM/yyyy"))
                         ' Each way into the search starts from row 0: F8 and ToolStripLabel2 list
                         ' only MANO01 and MANOELE, ToolStripLabel1 lists all five; Enter and a
                         ' double-click both take the current search row.
                         For Each cerca In New Action() {Sub() Tasto(d, Keys.F8), Sub() d.ToolStripLabel1.PerformClick(), Sub() d.ToolStripLabel2.PerformClick()}
                             d.Grid1.CurrentCell = d.Grid1(0, 0)
                             cerca()
                             letti.Add(Valori(d.Grid1.Rows(0), 1, 2, 3, 5))
                         Next
                     End Sub,
                     Compila(Of Frmricercaarticoloclienti)(Sub(ricerca)
                                                               letti.Add(elenco(ricerca))
                                                               ricerca.Grid1.CurrentCell = ricerca.Grid1(0, 1)
                                                               Solleva(ricerca, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                           End Sub),
                     Compila(Of Frmricercaarticoloclienti)(Sub(ricerca)
                                                               letti.Add(elenco(ricerca))
                                                               ricerca.Grid1.CurrentCell = ricerca.Grid1(0, 2)
                                                               Solleva(ricerca.Grid1, "OnDoubleClick", EventArgs.Empty)
                                                           End Sub),
                     Compila(Of Frmricercaarticoloclienti)(Sub(ricerca)
                                                               letti.Add(elenco(ricerca))
                                                               ricerca.cmdChiudi.PerformClick()
                                                           End Sub))
        Assert.Equal({"MANO01", "MANOELE"}, letti(0))
        Assert.Equal({CObj("MANOELE"), "Manodopera elettrauto", "H", 45.0}, letti(1))
        Assert.Equal({"FILTRO01", "MANO01", "MANOELE", "OLIO5W30", "PASTIGLIE"}, letti(2))
        Assert.Equal({CObj("MANOELE"), "Manodopera elettrauto", "H", 45.0}, letti(3))
        Assert.Equal({"MANO01", "MANOELE"}, letti(4))
        ' Closing the search with cmdChiudi leaves row 0 with empty code, description and unit and
        ' a price of 0.
        Assert.Equal({CObj(""), "", "", 0.0}, letti(5))
    End Sub

End Class
