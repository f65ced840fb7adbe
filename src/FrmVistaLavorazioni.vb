' Lists work orders from the `ordinilav` table of an Access database, filtered by year, status and
' customer text, and lets the user create, edit, view details of, delete, close or print the
' selected order. On load it reads the database path and operator code from the command line,
' builds `DreamConn`, fills the year and status filters and calls `EstraiDati`, which rebuilds the
' grid from a UNION query. Each action that opens a modal form or changes data calls `EstraiDati`
' again, then puts the cursor back on the saved row index. Grid columns are addressed by fixed
' position (0 Id, 9 status text, 10 esito, 11, 16, 17–20), so those positions must match the
' designer layout.
Imports System.IO
Imports Lavorazioni.Dichiarazioni
Partial Public Class FrmVistaLavorazioni

    Dim rigacorrente As Long


    Private Sub EstraiDati()

        Try
            setConnections()

            Dim whereStato As String = ""
            Dim whereTesto As String = ""
            Dim whereAnno As String = ""

            ' Index 0 is "Tutti", so the filter comes from the item's position: index 3 gives
            ' "esito =2".
            If cmbStato.ComboBox.SelectedIndex <> 0 Then
                whereStato = " and esito =" & (cmbStato.ComboBox.SelectedIndex) - 1
            End If

            ' Single quotes are doubled for the Access literal, so O'Neil becomes O''Neil, and the
            ' text is matched anywhere in `ordinilav.nominativo` in both UNION branches.
            If txtRicercaClienti.Text.Length >= 1 Then
                whereTesto = " And ordinilav.nominativo Like '%" & txtRicercaClienti.Text.Replace("'", "''") & "%' "
            End If

            ' Index 0 is the '9999' placeholder, so only index 1 or higher picks a real year. The
            ' fallback "annreg <> 0" keeps a condition in place, so the status and text fragments,
            ' which start with "and", can always be appended.
            If (cmbAnno.ComboBox.SelectedIndex >= 1) Then
                whereAnno = " ordinilav.annreg =" & cmbAnno.ComboBox.SelectedValue
            Else
                whereAnno = " ordinilav.annreg <> 0"
            End If


            Dim sqlStr As String = ""

            ' The first branch takes orders linked to a PIACON account and shows that account's
            ' ragsoc as the name. An order whose non-empty codconto has no PIACON match is in
            ' neither branch.
            sqlStr = "Select ordinilav.annreg, ordinilav.praticaid as Id,ordinilav.alfanum,ordinilav.numpra, ordinilav.data, ordinilav.targa, " &
                     "ordinilav.prodotto, ordinilav.modello, ordinilav.Esito, ordinilav.data_cons, ordinilav.consegnatoil" &
                     ",ordinilav.codconto, piacon.ragsoc As nominativo, ordinilav.specialista, "


            sqlStr += " ordinilav.annotazioni, ordinilav.Preventivo, ordinilav.tot_costi, ordinilav.tot_ricavi, ordinilav.tot_margine, ordinilav.perc_margine "
            sqlStr += " From ordinilav INNER Join PIACON On ordinilav.codconto=PIACON.rifconto "

            sqlStr = sqlStr & "  Where " & whereAnno & whereStato & whereTesto


            sqlStr += " UNION "

            ' The second branch takes orders with an empty codconto and shows the name stored on
            ' the order itself. UNION also drops rows that are identical across both branches.
            sqlStr += " Select ordinilav.annreg, ordinilav.praticaid As Id, ordinilav.alfanum, ordinilav.numpra, ordinilav.data, ordinilav.targa, " &
                     "ordinilav.prodotto, ordinilav.modello, ordinilav.Esito, ordinilav.data_cons, ordinilav.consegnatoil, " &
                     "ordinilav.codconto, ordinilav.nominativo, ordinilav.specialista, "


            sqlStr += " ordinilav.annotazioni, ordinilav.Preventivo, ordinilav.tot_costi, ordinilav.tot_ricavi, ordinilav.tot_margine, ordinilav.perc_margine  "
            sqlStr += " From ordinilav where len(ordinilav.codconto) = 0  "


            sqlStr = sqlStr & "  And " & whereAnno & whereStato & whereTesto


            ' Sorts by the second selected column, praticaid, so the highest Id comes first.
            sqlStr += "  order by 2 desc"


            Dim tabella = LeggiTabellaAccess(DreamConn, sqlStr)

            lblNumRecords.Text = tabella.Rows.Count.ToString & " records"
            Grid1.DataSource = tabella

            Grid1.Columns(11).DataPropertyName = Me.Text

        Catch ex As Exception
            ' `End` ends the whole application, so any query or binding error closes the program.
            MsgBox("Errore ! " & ex.Message & " in estrai_dati")
            End
        End Try

    End Sub

    Private Sub CmdElimina_Click(sender As Object, e As EventArgs)

        If Grid1.Rows.Count = 0 Then Return

        ' The row index is saved before the grid is rebound, so the cursor can be put back
        ' afterwards.
        Dim indice = Grid1.CurrentRow.Index

        Dim myId As Integer

        myId = Val(Grid1.CurrentRow.Cells(0).Value)

        Dim SqlStr = "Delete from Tab_Documenti where id =" & myId & ""


        If MessageBox.Show("Confermi eliminazione del record:   " & Grid1.CurrentRow.Cells(1).Value, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Dim ris = True

            MessageBox.Show("Record Eliminato ", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            EstraiDati()

            If indice < Grid1.RowCount Then
                Grid1.CurrentCell = Grid1(0, indice)

            Else
                Grid1.CurrentCell = Grid1(0, Grid1.RowCount - 1)
            End If

        End If

    End Sub


    ''' <summary>
    ''' With AutoGenerateColumns off, only the designer's columns appear, bound by DataPropertyName,
    ''' so the SQL aliases must match those names. FullRowSelect is what makes SelectedRows(0) the
    ''' current row for the other handlers.
    ''' </summary>
    Private Sub InizializzaGriglia()
        Grid1.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        Grid1.RowHeadersWidth = 15

        Grid1.DefaultCellStyle.ForeColor = Color.Black

        Grid1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray

        Grid1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grid1.AutoGenerateColumns = False

        Grid1.ReadOnly = True
        ' Wrapping together with AllCells auto-sizing lets rows grow taller for long text such as
        ' annotations.
        Grid1.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True


        Grid1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

    End Sub

    Private Sub CmdNuovo_Click(sender As Object, e As EventArgs)

        Dim frm As New frmLavorazione

        ' Passes 0 rather than an existing praticaid. ShowDialog blocks, so the reload runs only
        ' after the form closes.
        frm.myIdPratica = 0

        frm.ShowDialog()

        EstraiDati()

    End Sub

    Private Sub CmdChiudi_Click(sender As Object, e As EventArgs)

        Me.Close()

    End Sub


    Private Sub CmdEstrai_Click(sender As Object, e As EventArgs)

        EstraiDati()

    End Sub

    Private Sub InizializzaComboBoxStati()

        Dim mylista As New List(Of String)

        Try

            Dim sqlStr = "Select Codice,Descrizione from Commessa_Stati"
            cmbStato.ComboBox.DisplayMember = "Descrizione"
            cmbStato.ComboBox.ValueMember = "Codice"

            cmbStato.SelectedIndex = 0

        Catch ex As Exception
            MsgBox("Errore! in  " & ex.StackTrace & "  " & ex.Message)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Shows one message box for each name in statiEnum.
    ''' </summary>
    Private Sub TestMethod()
        Dim names As String()
        Dim name As String
        MsgBox("Le stringhe in Enum statiEnum sono:")
        names = System.Enum.GetNames(GetType(statiEnum))
        For Each name In names
            MsgBox("" & name)
        Next

    End Sub

    Private Sub FrmVistaLavorazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 0 of this array is the executable itself, so a length of 3 means exactly two user
        ' arguments.
        Dim args() As String = Environment.GetCommandLineArgs()
        Me.KeyPreview = True

        If args.Length = 3 Then

            mydatabaseDream = args(1)

            ' Pipes stand for spaces, so an operator code with spaces can be passed as a single
            ' argument, for example "A|B" becomes "A B".
            Opsys = Replace(args(2), "|", " ")
        Else

            MsgBox("Errore argumenti di avvio: Inserire i parametri come segui:" & Environment.NewLine &
                    Environment.NewLine & " Parametro 1: percorso database" & Environment.NewLine &
                    " Parametro 2: Codice operatore" & Environment.NewLine & Environment.NewLine &
                    "Es. programma.exe  C:\DB\filedb.az 01")
            End
        End If


        If Not (File.Exists(mydatabaseDream)) Then
            MsgBox(String.Format("Il file {0} non è raggiungibile", mydatabaseDream), MsgBoxStyle.Critical, "Attenzione!")
            End
        End If

        ' Jet 4.0 OLE DB connection to the file given as the first argument.
        DreamConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mydatabaseDream & "; Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        lblNumRecords.Text = ""
        InizializzaGriglia()

        setConnections()

        ''''''''' anno
        Dim tmp1 = "Select '9999' as Codice, '--Seleziona--' as Descrizione "

        ' '9999' sorts first under "Order By Codice desc", so index 0 is the placeholder and index
        ' 1 is the newest year. The placeholder row comes from ordinilav, so an empty table leaves
        ' the list empty, with nothing selected.
        AccessCaricaCombo(cmbAnno.ComboBox, DreamConn, tmp1 & " From ordinilav" & " Union " & "Select distinct annreg As Codice, annreg As Descrizione From " & "ordinilav" & " Order By Codice desc", True)

        ' Selects the newest year when there is one. With 0 items this gives -1, with 1 item it
        ' gives 0, and with 2 or more it gives 1.
        cmbAnno.ComboBox.SelectedIndex = Math.Min(1, cmbAnno.ComboBox.Items.Count - 1)

        '''''' Stati

        cmbStato.Items.Clear()
        ' "Tutti" at index 0 shifts the enum values to index 1 onward, which matches the "- 1" in
        ' EstraiDati.
        cmbStato.Items.Add("Tutti")

        For Each myItem In System.Enum.GetValues(GetType(statiEnum))
            cmbStato.Items.Add(myItem)
        Next

        cmbStato.ComboBox.SelectedIndex = 0

        'gestione colonne

        EstraiDati()

        ' Columns 17–20 are visible only to operator code "01".
        If Opsys = "01" Then
            Grid1.Columns(17).Visible = True
            Grid1.Columns(18).Visible = True
            Grid1.Columns(19).Visible = True
            Grid1.Columns(20).Visible = True
        Else
            Grid1.Columns(17).Visible = False
            Grid1.Columns(18).Visible = False
            Grid1.Columns(19).Visible = False
            Grid1.Columns(20).Visible = False
        End If

    End Sub


    Private Sub listaStampeBtn_Click(sender As Object, e As EventArgs)
        Try

        Catch ex As Exception
            MsgBox("Errore! listaStampeBtn_Click : " & ex.Message)
        End Try

    End Sub

    Private Sub CmdNuovo_Click_1(sender As Object, e As EventArgs) Handles CmdNuovo.Click

        Dim frm As New frmLavorazione

        frm.myIdPratica = 0

        frm.ShowDialog()

        EstraiDati()

    End Sub

    Private Sub cmdChiudi_Click_1(sender As Object, e As EventArgs) Handles cmdChiudi.Click

        Me.Close()

    End Sub

    Private Sub cmdModifica_Click_1(sender As Object, e As EventArgs) Handles cmdModifica.Click


        If Grid1.RowCount = 0 Then Return

        ' CLng of column 0 of the full-row selection gives the praticaid to edit.
        Dim myId = CLng(Grid1.SelectedRows(0).Cells(0).Value)

        Dim i = Grid1.SelectedRows(0).Index

        Dim frm As New frmLavorazione

        frm.myIdPratica = myId
        frm.ShowDialog()

        EstraiDati()

        ' The saved index is reselected only if it still exists after the reload.
        If i < Grid1.RowCount Then Grid1.CurrentCell = Grid1(0, i)

    End Sub

    Private Sub cmdElimina_Click_1(sender As Object, e As EventArgs) Handles cmdElimina.Click


        If Grid1.RowCount = 0 Then Return

        Dim i = Grid1.CurrentRow.Index

        Dim myId As Integer

        ' The Id is read by column name here, not by position.
        myId = Me.Grid1.CurrentRow.Cells("Id").Value

        Dim SqlStr = "Delete from ORDINILAV  where praticaid =" & myId

        If MessageBox.Show("Confermi eliminazione del record:   " & myId.ToString, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' Success is reported, and the list reloaded, only when the helper returns a value
            ' greater than 0. Otherwise nothing is shown.
            Dim ris = ACCESSEseguiQuery(DreamConn, SqlStr)

            If ris > 0 Then


                MessageBox.Show("Record Eliminato ", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                EstraiDati()

                ' Keeps the cursor at the same position, or moves it to the last row when the
                ' deleted order was the last one. An emptied list has no row to move to.
                If i < Grid1.RowCount Then
                    Grid1.CurrentCell = Grid1(0, i)

                ElseIf Grid1.RowCount > 0 Then
                    Grid1.CurrentCell = Grid1(0, Grid1.RowCount - 1)
                End If
            End If

        End If

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If Grid1.RowCount = 0 Then Return

        If MsgBox("Stampare il documento?", MsgBoxStyle.YesNo) = vbYes Then


            ' Loads the full record for the current row's Id and hands it to the print routine.
            Dim miaScheda As SchedaLavorazione = getDatiLavorazione(CInt(Grid1.CurrentRow.Cells("Id").Value))

            stampaDocumento(miaScheda)

        End If
    End Sub

    ''' <summary>
    ''' Restores the same filter defaults set at load time. The grid keeps its rows until the next
    ''' extraction.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        txtRicercaClienti.Text = ""
        cmbAnno.ComboBox.SelectedIndex = Math.Min(1, cmbAnno.ComboBox.Items.Count - 1)
        cmbStato.ComboBox.SelectedIndex = 0
        lblNumRecords.Text = ""
    End Sub

    Private Sub Grid1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles Grid1.RowPostPaint

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        Dim prosegui As Boolean
        Dim i As Integer

        If Grid1.RowCount > 0 Then
            Dim myId As Long = CLng(Grid1.SelectedRows(0).Cells(0).Value)

            i = Grid1.SelectedRows(0).Index

            ' Column 10 holds the raw esito value. A row already in Terminato state stops here
            ' without asking anything.
            If Grid1.SelectedRows(0).Cells(10).Value = statiEnum.Terminato Then
                MessageBox.Show("Scheda già terminata")
                Exit Sub
            End If


            prosegui = MessageBox.Show("Confermi la chiusura della pratica :   (" & myId & ")", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes

            If (prosegui = True) Then

                Dim frm As New frmPassword

                ' Closing also needs the archive password. The update runs only when the password
                ' form reports grantAccess.
                frm.secretPassword = myArchivePassword
                frm.ShowDialog()

                If frm.grantAccess Then
                    ' CStr formats today's date in the current culture, and that string is written
                    ' into consegnatoil. Esito is set to 1.
                    Dim myData = CStr(Date.Today)
                    LeggiNumerodbAccess("update ordinilav set esito = 1, consegnatoil = '" & myData & "' where praticaid = " & myId.ToString)
                    EstraiDati()
                    If i < Grid1.RowCount Then Grid1.CurrentCell = Grid1(0, i)
                End If

            End If

        End If


    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        EstraiDati()
    End Sub

    Private Sub Grid1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Grid1.CellFormatting

        ' Stato
        If e.RowIndex = -1 Then Return

        ' When the Stato column is formatted, the enum name of column 10's value is written into
        ' column 9 and coloured by state. Values outside the listed cases fall back to black.
        If Grid1.Columns(e.ColumnIndex).Name = "Stato" Then
            Dim c As System.Drawing.Color
            Dim myStatus As String
            myStatus = [Enum].GetName(GetType(statiEnum), Grid1(10, e.RowIndex).Value)
            Grid1(9, e.RowIndex).Value = myStatus

            Select Case Grid1(10, e.RowIndex).Value
                Case statiEnum.Terminato, statiEnum.Fatturato
                    c = Color.Green
                Case statiEnum.Sospeso
                    c = Color.Red
                Case statiEnum.InCorso
                    c = Color.DarkViolet
                Case statiEnum.Esterno  ' esterno 
                    c = Color.DarkOrange
                Case Else
                    c = Color.Black
            End Select

            Grid1(9, e.RowIndex).Style.ForeColor = c

        End If

        ' Column 16 holds the quote flag. Column 11 shows "Sì" when it is True and "-" otherwise.
        If Grid1.Columns(e.ColumnIndex).Name = "Preventivo" Then
            Dim valore As String
            valore = IIf(Grid1(16, e.RowIndex).Value = True, "Sì", "-")
            Grid1(11, e.RowIndex).Value = valore
        End If


    End Sub

    Private Sub CmdEstrai_Click_1(sender As Object, e As EventArgs) Handles CmdEstrai.Click

        EstraiDati()

    End Sub

    ''' <summary>
    ''' Opens the detail form for the selected order, reloads the list, then reselects the same row
    ''' index.
    ''' </summary>
    Private Sub cmdDettagli_Click(sender As Object, e As EventArgs) Handles cmdDettagli.Click

        If Grid1.RowCount > 0 Then
            Dim i = Grid1.SelectedRows(0).Index

            Dim myId As Long = CLng(Grid1.SelectedRows(0).Cells(0).Value)

            Dim frm As New frmDettaglioLavorazione

            frm.myIdPratica = myId
            frm.ShowDialog()

            EstraiDati()

            Grid1.CurrentCell = Grid1(0, i)

        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the grid does the same as the details button.
    ''' </summary>
    Private Sub Grid1_DoubleClick(sender As Object, e As EventArgs) Handles Grid1.DoubleClick

        If Grid1.RowCount > 0 Then
            Dim i = Grid1.SelectedRows(0).Index

            Dim myId As Long = CLng(Grid1.SelectedRows(0).Cells(0).Value)

            Dim frm As New frmDettaglioLavorazione

            frm.myIdPratica = myId
            frm.ShowDialog()

            EstraiDati()

            Grid1.CurrentCell = Grid1(0, i)

        End If

    End Sub

End Class
