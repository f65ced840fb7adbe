''' <summary>
''' Prints a work card and checks the confirmation question, the preparation message, the report
''' window and the row written to tabfat01 in DatabaseStampa. Report returns a dialog handler that
''' records the report viewer's text and closes the window, so a test can assert which report file
''' was opened. The first test prints from the list twice. The second prints from the detail form
''' for a card without an account code.
''' </summary>
Public Class StampaTests
    Inherits Banco

    ''' <summary>
    ''' The column order here sets the order of the expected arrays below.
    ''' </summary>
    Private Const Colonne = "select schedanum, codconto, nominativo, indirizzo, citta, telefoni, riferimento, telefonorif, prodotto, modello, targa, telaio, km, richiesta1, richiesta2 from tabfat01"

    Private Function Report(finestre As List(Of String)) As Action(Of Form)
        Return Compila(Of frmStampa)(Sub(stampa)
                                         finestre.Add(stampa.CrystalReportViewer1.Text)
                                         stampa.Close()
                                     End Sub)
    End Function

    <Fact>
    Sub StampaDallaListaConIlClienteDelPianoDeiConti()
        ' The card's name and address differ from the account's, so the expected row shows that
        ' customer data comes from piacon when the card has an account code. The changed telefono1
        ' does not appear in telefoni.
        Righe("update ordinilav set nominativo = 'Nome sulla scheda', indirizzo = 'Indirizzo sulla scheda' where praticaid = 1")
        Righe("update piacon set telefono1 = '000' where rifconto = '010400001'")
        Dim finestre As New List(Of String)
        InUI(Sub()
                 Dim vista = ApriVista()
                 vista.Grid1.CurrentCell = vista.Grid1.Rows(1).Cells(0)
                 For i = 1 To 2
                     ' Each print needs three answers in order: Yes to the question, OK to the
                     ' ready message, then the report window.
                     Rispondi(Premi(DialogResult.Yes), Premi(DialogResult.OK), Report(finestre))
                     vista.ToolStripButton1.PerformClick()
                 Next
             End Sub)
        ' Only the first three messages are checked, as the second loop repeats them.
        Assert.Equal({"Stampare il documento?", "Dati di stampa correttamente preparati", "Stampa Scheda Lavorazione Officina"}, Messaggi.Take(3))
        Assert.Equal({"Report: c:\Dream2000\addin\lavorazioni\acc-cliente.rpt", "Report: c:\Dream2000\addin\lavorazioni\acc-cliente.rpt"}, finestre)
        Assert.Equal({CObj("A-000001"), "010400001", "Rossi Mario", "Via Roma 10 20100", "Milano (MI)", "02 1234567", "Luca", "333 1234567",
                      "Fiat", "Panda", "AB123CD", "ZFA31200000123456", 45000L, "Tagliando", "Controllo freni"}, Righe(Colonne, DatabaseStampa).Single())
        ' After two prints the table still holds a single row, and its id is 2.
        Assert.Equal(2L, Valore("select id from tabfat01", DatabaseStampa))
    End Sub

    <Fact>
    Sub StampaDalDettaglioSenzaContoConIlClienteDellaScheda()
        ' A null delivery date must reach the print table as DBNull in datacons.
        Righe("update ordinilav set data_cons = null where praticaid = 2")
        Dim finestre As New List(Of String)
        InUI(Sub()
                 Dim vista = ApriVista()
                 vista.Grid1.CurrentCell = vista.Grid1.Rows(0).Cells(0)
                 ' The detail form's print button leads to the same question, message and report,
                 ' so those handlers follow the detail handler in the list.
                 Rispondi(Compila(Of frmDettaglioLavorazione)(Sub(dettaglio)
                                                                  dettaglio.CmdStmpa.PerformClick()
                                                                  dettaglio.Close()
                                                              End Sub),
                          Premi(DialogResult.Yes), Premi(DialogResult.OK), Report(finestre))
                 vista.cmdDettagli.PerformClick()
             End Sub)
        Assert.Single(finestre)
        ' Without an account code the customer fields come from the card itself, and empty fields
        ' print as empty strings.
        Assert.Equal({CObj("A-000002"), "", "Neri Anna", "Via Verdi 3", "Bologna", "051 111222", "Marco", "",
                      "Volkswagen", "Golf", "EF456GH", "WVWZZZ1KZAW000111", 82000L, "Rumore sospensione", ""}, Righe(Colonne, DatabaseStampa).Single())
        Assert.Equal(DBNull.Value, Valore("select datacons from tabfat01", DatabaseStampa))
    End Sub

End Class
