''' <summary>
''' Checks the list view. It covers the counts in lblNumRecords, how the state and estimate columns
''' are shown, and the year, name and state filters applied by CmdEstrai. It also covers the reset
''' button, column visibility by operator code, and deletion with confirmation. Filter changes take
''' effect only when CmdEstrai is clicked. The two existing cards belong to the default year;
''' ListaEFiltri adds a closed card dated 2020.
''' </summary>
Public Class VistaTests
    Inherits Banco

    <Fact>
    Sub ListaEFiltri()
        ' The added card has year 2020 and esito 1, so the default list still shows 2 records.
        Righe("insert into ordinilav (annreg, numpra, alfanum, data, codconto, nominativo, esito) values (2020, 9, 'A', '2020-03-01 00:00:00', '', 'Rossi Paolo', 1)")
        InUI(Sub()
                 Dim vista = ApriVista()
                 Assert.Equal("2 records", vista.lblNumRecords.Text)
                 ' State is shown as text with its own colour; Preventivo shows Sì or a dash.
                 Assert.Equal("InCorso", Riga(vista, 2).Cells("Stato").FormattedValue)
                 Assert.Equal(Drawing.Color.DarkViolet, Riga(vista, 2).Cells("Stato").Style.ForeColor)
                 Assert.Equal("Sì", Riga(vista, 2).Cells("Preventivo").FormattedValue)
                 Assert.Equal("-", Riga(vista, 1).Cells("Preventivo").FormattedValue)

                 vista.txtRicercaClienti.Text = "Rossi"
                 vista.CmdEstrai.PerformClick()
                 Assert.Equal("1 records", vista.lblNumRecords.Text)
                 ' Year index 0 widens the range, so the 2020 card with the same surname also
                 ' matches.
                 vista.cmbAnno.SelectedIndex = 0
                 vista.CmdEstrai.PerformClick()
                 Assert.Equal("2 records", vista.lblNumRecords.Text)
                 vista.cmbAnno.SelectedIndex = 2
                 vista.txtRicercaClienti.Text = ""
                 vista.CmdEstrai.PerformClick()
                 Assert.Equal(9, CInt(vista.Grid1.Rows.Cast(Of DataGridViewRow)().Single().Cells("Numpra").Value))
                 ' Year index 1 brings back the default year, and the InCorso filter leaves only
                 ' card 2.
                 vista.cmbAnno.SelectedIndex = 1
                 vista.cmbStato.SelectedIndex = 1 + statiEnum.InCorso
                 vista.CmdEstrai.PerformClick()
                 Assert.Equal("1 records", vista.lblNumRecords.Text)
                 Assert.Equal("Neri Anna", vista.Grid1.Rows(0).Cells("Nominativo").Value)

                 vista.txtRicercaClienti.Text = "Neri"
                 ' ToolStripButton2 clears search, count and state filter and sets the current
                 ' year without reloading; the next CmdEstrai shows both cards again.
                 vista.ToolStripButton2.PerformClick()
                 Assert.Equal({"", "", "Tutti"}, {vista.txtRicercaClienti.Text, vista.lblNumRecords.Text, vista.cmbStato.Text})
                 Assert.Equal(Today.Year.ToString(), vista.cmbAnno.Text)
                 vista.CmdEstrai.PerformClick()
                 Assert.Equal("2 records", vista.lblNumRecords.Text)
             End Sub)
    End Sub

    <Fact>
    Sub SoloOperatore01VedeRicaviECosti()
        InUI(Sub()
                 ' Cost and revenue columns, visible only for operator code 01.
                 Dim colonne = {17, 18, 19, 20}
                 Dim vista = ApriVista("01")
                 Assert.All(colonne, Sub(c) Assert.True(vista.Grid1.Columns(c).Visible))
                 vista = ApriVista("02")
                 Assert.All(colonne, Sub(c) Assert.False(vista.Grid1.Columns(c).Visible))
             End Sub)
    End Sub

    <Fact>
    Sub EliminaDopoConferma()
        InUI(Sub()
                 Dim vista = ApriVista()
                 vista.Grid1.CurrentCell = Riga(vista, 2).Cells(0)
                 ' Answering No keeps both cards and records only the question.
                 Rispondi(Premi(DialogResult.No))
                 vista.cmdElimina.PerformClick()
                 Assert.Equal("2 records", vista.lblNumRecords.Text)
                 Rispondi(Premi(DialogResult.Yes), Premi(DialogResult.OK))
                 vista.cmdElimina.PerformClick()
                 Assert.Equal("1 records", vista.lblNumRecords.Text)
                 Rispondi(Premi(DialogResult.Yes), Premi(DialogResult.OK))
                 vista.cmdElimina.PerformClick()
                 Assert.Equal("0 records", vista.lblNumRecords.Text)

                 ' A new view shows the deletions reached the database, not just the grid.
                 vista = ApriVista()
                 Assert.Equal("0 records", vista.lblNumRecords.Text)
                 vista.ToolStripButton2.PerformClick()
                 vista.CmdEstrai.PerformClick()
                 Assert.Equal("0 records", vista.lblNumRecords.Text)
             End Sub)
        Assert.Equal({"Confermi eliminazione del record:   2", "Confermi eliminazione del record:   2", "Record Eliminato ", "Confermi eliminazione del record:   1", "Record Eliminato "}, Messaggi)
        Assert.Equal(0L, Valore("select count(*) from ordinilav"))
    End Sub

End Class
