''' <summary>
''' Closes cards from the list with ToolStripButton3: a Yes/No confirmation, then a password form
''' that must receive myArchivePassword. A successful close sets esito to 1 and consegnatoil to
''' today as dd/MM/yyyy. The grid row turns to Terminato in green with today's end date. A wrong
''' password, a cancel or an already closed card leave the record as it was, and Messaggi shows
''' which path was taken.
''' </summary>
Public Class TerminaTests
    Inherits Banco

    <Fact>
    Sub TerminaConLaPasswordGiusta()
        ' The same handler serves both closes, as it is only a delegate run each time the password
        ' form appears.
        Dim giusta = Compila(Of frmPassword)(Sub(password)
                                                 password.txtPassword.Text = myArchivePassword
                                                 password.cmdOK.PerformClick()
                                             End Sub)
        InUI(Sub()
                 Dim vista = ApriVista()
                 vista.Grid1.CurrentCell = Riga(vista, 1).Cells(0)
                 Rispondi(Premi(DialogResult.Yes), giusta)
                 vista.ToolStripButton3.PerformClick()
                 ' DoEvents lets the grid refresh so CurrentRow shows the updated card.
                 Application.DoEvents()
                 Dim terminata = vista.Grid1.CurrentRow
                 Assert.Equal({CObj(1), "Terminato", Drawing.Color.Green, Today}, {terminata.Cells("Id").Value, terminata.Cells("Stato").Value, terminata.Cells("Stato").Style.ForeColor, terminata.Cells("DataFineLavoro").Value})

                 ' With the InCorso filter only card 2 is listed, so closing it empties the list.
                 vista.cmbStato.SelectedIndex = 1 + statiEnum.InCorso
                 vista.CmdEstrai.PerformClick()
                 Rispondi(Premi(DialogResult.Yes), giusta)
                 vista.ToolStripButton3.PerformClick()
                 Assert.Equal("0 records", vista.lblNumRecords.Text)
             End Sub)
        Assert.Equal({"Confermi la chiusura della pratica :   (1)", "Password", "Confermi la chiusura della pratica :   (2)", "Password"}, Messaggi)
        Assert.Equal({CObj(1L), Today.ToString("dd/MM/yyyy")}, Righe("select esito, consegnatoil from ordinilav where praticaid = 1")(0))
        Assert.Equal(1L, Valore("select esito from ordinilav where praticaid = 2"))
    End Sub

    <Fact>
    Sub PasswordSbagliataAnnullaESchedaGiaTerminata()
        ' Card 2 is marked closed beforehand, so the third click gets the already-terminated
        ' message without any confirmation or password.
        Righe("update ordinilav set esito = 1 where praticaid = 2")
        Dim accessi As New List(Of Boolean)
        InUI(Sub()
                 Dim vista = ApriVista()
                 vista.Grid1.CurrentCell = Riga(vista, 1).Cells(0)
                 Rispondi(Premi(DialogResult.Yes),
                          Compila(Of frmPassword)(Sub(password)
                                                      password.txtPassword.Text = "sbagliata"
                                                      password.cmdOK.PerformClick()
                                                      ' grantAccess stays False both after the wrong
                                                      ' password and after cancel.
                                                      accessi.Add(password.grantAccess)
                                                      password.cmdAnnulla.PerformClick()
                                                      accessi.Add(password.grantAccess)
                                                  End Sub),
                          Premi(DialogResult.OK),
                          Premi(DialogResult.Yes),
                          Compila(Of frmPassword)(Sub(password) password.cmdAnnulla.PerformClick()))
                 ' The first click fails on the wrong password and the second is cancelled at the
                 ' password form; neither changes card 1.
                 vista.ToolStripButton3.PerformClick()
                 vista.ToolStripButton3.PerformClick()
                 vista.Grid1.CurrentCell = Riga(vista, 2).Cells(0)
                 vista.ToolStripButton3.PerformClick()
             End Sub)
        Assert.Equal({False, False}, accessi)
        Assert.Equal({"Confermi la chiusura della pratica :   (1)", "Password", "Password errata!",
                      "Confermi la chiusura della pratica :   (1)", "Password", "Scheda già terminata"}, Messaggi)
        Assert.Equal({CObj(0L), DBNull.Value}, Righe("select esito, consegnatoil from ordinilav where praticaid = 1")(0))
    End Sub

End Class
