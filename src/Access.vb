' Wraps OleDb access to Jet databases for the rest of the program. setConnections builds the
' shared DreamConn string from mydatabaseDream, and LeggiTabellaAccess, AccessOccorrenzeElemento
' and AccessLunghezzaCampo all open that string, so it must run before them. The combo loaders in
' turn read through LeggiTabellaAccess. The query runners and the single-value reader take their
' own connection string, while AccessScriviOrdiniLav writes on a connection the caller has already
' opened. Failures are shown in a message box and turned into a return value (Nothing, -1, 0 or
' False) instead of being rethrown.
Imports System.Data.OleDb

Module Access


    Public Sub setConnections()

        ' Must run once mydatabaseDream holds the database path; the three reading helpers below
        ' open this string and take no connection of their own.
        DreamConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mydatabaseDream & "; Jet OLEDB:Database Password=<db-password>;"

    End Sub
    ''' <summary>
    ''' Fills a DataSet from strsql and returns its first table, or Nothing after showing a message
    ''' if filling fails. The query runs against DreamConn; nomedb only names the database in the
    ''' message text.
    ''' </summary>
    Public Function LeggiTabellaAccess(ByVal nomedb As String, ByVal strsql As String) As DataTable

        Dim mydataset As New DataSet
        Dim connessione As System.Data.OleDb.OleDbConnection
        Dim adapter As OleDbDataAdapter

        connessione = New OleDbConnection(DreamConn)

        ' Open sits outside the Try, so a failure to open reaches the caller as an exception
        ' rather than as a Nothing result.
        connessione.Open()


        adapter = New OleDbDataAdapter(strsql, connessione)

        Try

            adapter.Fill(mydataset)
            LeggiTabellaAccess = mydataset.Tables(0)


        Catch ex As Exception
            MessageBox.Show("Impossibile aprire dB  " & nomedb & " in " & ex.Source)

            LeggiTabellaAccess = Nothing

        Finally

            ' Closing in Finally releases the connection on both the success and the error path.
            connessione.Close()
        End Try

    End Function
    ''' <summary>
    ''' Returns how many rows the query produced: 3 matching rows give 3 and an empty result gives
    ''' 0, while -1 marks a failed query, so callers can tell no match from an error.
    ''' </summary>
    Public Function AccessOccorrenzeElemento(ByVal nomedb As String, ByVal strsql As String) As Long
        Dim mydataset As New DataSet
        Dim connessione As System.Data.OleDb.OleDbConnection
        Dim adapter As OleDbDataAdapter

        connessione = New OleDbConnection(DreamConn)

        connessione.Open()


        adapter = New OleDbDataAdapter(strsql, connessione)

        Try

            adapter.Fill(mydataset)
            AccessOccorrenzeElemento = mydataset.Tables(0).Rows.Count


        Catch ex As Exception
            MessageBox.Show("Impossibile aprire dB  " & nomedb & " in " & ex.Source)

            AccessOccorrenzeElemento = -1

        Finally

            connessione.Close()
        End Try

    End Function
    ''' <summary>
    ''' Returns the MaxLength of the selected column, the declared size of a text column. Each
    ''' column also gets a Debug line and a message box; if campo lists several columns, the last
    ''' one's length is returned. A column with no length limit keeps DataColumn's default of -1,
    ''' and 0 means the read failed.
    ''' </summary>
    Public Function AccessLunghezzaCampo(ByVal nomedb As String, ByVal tabella As String, ByVal campo As String) As Integer
        Dim mydataset As New DataSet
        Dim connessione As System.Data.OleDb.OleDbConnection
        Dim adapter As OleDbDataAdapter

        Dim strsql As String
        Dim myNomeCampo As String
        Dim myLunghezzaCampo As Integer = 0
        Dim myDataType As String
        strsql = "select " & campo & "  from " & tabella
        connessione = New OleDbConnection(DreamConn)

        connessione.Open()


        adapter = New OleDbDataAdapter(strsql, connessione)
        ' Only with the key schema does Fill give each text column its MaxLength.
        adapter.MissingSchemaAction = MissingSchemaAction.AddWithKey

        Try

            adapter.Fill(mydataset)
            For Each col As DataColumn In mydataset.Tables(0).Columns
                myNomeCampo = col.ColumnName
                myLunghezzaCampo = col.MaxLength
                myDataType = col.DataType.Name

                Debug.Print(myNomeCampo, myLunghezzaCampo.ToString)
                MsgBox(myNomeCampo & " lung= " & myLunghezzaCampo.ToString & " " & myDataType)
            Next
            AccessLunghezzaCampo = myLunghezzaCampo

        Catch ex As Exception

            MessageBox.Show("Impossibile aprire dB  " & nomedb & " in " & ex.Source)

            AccessLunghezzaCampo = 0

        Finally

            connessione.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same work as ACCESSEseguiQuery, but builds the Jet connection string from a database file
    ''' path instead of taking a finished one.
    ''' </summary>
    Public Function ACCESSEseguiQuery_DEPRECATO(ByVal NomeDb As String, ByVal strsql As String) As Long
        Dim myDreamConn As String
        Dim numrec As Long = 0
        myDreamConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & NomeDb & "; Jet OLEDB:Database Password=<db-password>;"

        Dim connessione As System.Data.OleDb.OleDbConnection = New OleDbConnection(myDreamConn)

        Try

            connessione.Open()

            Dim comando As OleDbCommand = New OleDbCommand(strsql, connessione)
            numrec = comando.ExecuteNonQuery

            ' Returning inside Try still runs Finally, so the connection is closed on this path
            ' too.
            Return numrec

        Catch ex As Exception
            MsgBox(ex.Message & " in " & ex.Source)
            numrec = -1
        Finally

            connessione.Close()

        End Try
        Return numrec

    End Function
    ''' <summary>
    ''' Runs a non-query statement on its own connection and returns ExecuteNonQuery's count of
    ''' affected rows, for example 2 for an UPDATE matching two rows; -1 means an error already
    ''' shown to the user.
    ''' </summary>
    Public Function ACCESSEseguiQuery(ByVal myDreamConn As String, ByVal strsql As String) As Long
        Dim numrec As Long = 0
        Try
            ' The outer Try catches failures while opening the connection, the inner one failures
            ' of the command itself; both set -1, and the Using blocks dispose command and
            ' connection either way.
            Using connessione As New OleDbConnection(myDreamConn)
                Using myCommand As OleDbCommand = New OleDbCommand(strsql, connessione)
                    connessione.Open()
                    Try
                        numrec = myCommand.ExecuteNonQuery
                    Catch ex As Exception
                        MsgBox(ex.Message & " in " & ex.Source)
                        numrec = -1
                    End Try
                End Using
            End Using
        Catch ex As Exception
            MsgBox(ex.Message & " in " & ex.Source)
            numrec = -1
        End Try
        Return numrec
    End Function
    ''' <summary>
    ''' Writes one work-order row to NomeTabella on Conn, which the caller opens and closes. Modo
    ''' "I" or empty inserts a new row; any other value updates the row with the given Id. Returns
    ''' False after showing the error.
    ''' </summary>
    Function AccessScriviOrdiniLav(ByVal Conn As System.Data.OleDb.OleDbConnection,
                      ByVal Modo As String,
                      ByVal Id As Long,
                      ByVal NomeTabella As String,
                      ByVal DatDoc As String,
                      ByVal CodCf As String,
                      ByVal CodImb As String,
                      ByVal FlaImb As Integer,
                      ByVal QtaConsegnata As Integer,
                      ByVal Rifdoc As String,
                      ByVal QtaResa As Integer,
                      ByVal Descrizione As String) As Boolean

        Dim myCommand As OleDb.OleDbCommand

        Dim Strsql As String = ""
        If Modo = "" Then
            Modo = "I"
        End If

        '-----------------------  DATAEX  -------------------------------
        If Modo = "I" Then

            Strsql = "INSERT INTO " & NomeTabella & " (DatDoc, CodCf, CodImb, FlaImb,QtaConsegnata, Rifdoc, QtaResa, Descrizione )
                        VALUES 
                                      (@DatDoc, @CodCf, @CodImb, @FlaImb, @QtaConsegnata, @Rifdoc, @QtaResa, @Descrizione )"
        Else
            ' Id is joined into the WHERE text rather than passed as a parameter, so it adds no
            ' placeholder to the order of parameters below.
            Strsql = "UPDATE " & NomeTabella & "   SET   DatDoc=@DatDoc, codcf=@CodCf, codimb=@CodImb, FlaImb=@FlaImb, QtaConsegnata=@QtaConsegnata,
                    Rifdoc=@Rifdoc, QtaResa=@QtaResa, Descrizione=@Descrizione    WHERE Id=" & Id

        End If

        ' OleDb binds parameters by position, not by name, so the AddWithValue calls must follow
        ' the placeholder order of both statements; for the same reason the differing case in
        ' @Qtaconsegnata and @RifDoc has no effect.
        myCommand = New OleDbCommand(Strsql, Conn)
        Try

            myCommand.Parameters.AddWithValue("@DatDoc", DatDoc)
            myCommand.Parameters.AddWithValue("@CodCf", CodCf)

            myCommand.Parameters.AddWithValue("@CodImb", CodImb)
            myCommand.Parameters.AddWithValue("@FlaImb", FlaImb)
            myCommand.Parameters.AddWithValue("@Qtaconsegnata", QtaConsegnata)
            myCommand.Parameters.AddWithValue("@RifDoc", Rifdoc)
            myCommand.Parameters.AddWithValue("@QtaResa", QtaResa)
            myCommand.Parameters.AddWithValue("@Descrizione", Descrizione)
            myCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception


            MsgBox(NomeTabella & " " & ex.Message & " Modo = " & Modo)
            Return False
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Binds the combo to the rows of Strsql, showing column Descrizione and returning column
    ''' CODICE as SelectedValue, so the query must yield columns with those names. Rows come from
    ''' LeggiTabellaAccess over DreamConn; strconn only reaches its error message. DropDownList
    ''' stops typing of values not in the list, and the first item is preselected when one exists.
    ''' </summary>
    Public Sub AccessCaricaCombo(ByVal cmb As ComboBox, ByVal strconn As String, ByVal Strsql As String, ByVal Seleziona As Boolean)

        Dim myTable As DataTable
        myTable = LeggiTabellaAccess(strconn, Strsql)
        cmb.DataSource = myTable
        cmb.DisplayMember = "Descrizione"

        cmb.ValueMember = "CODICE"
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        If cmb.Items.Count > 0 Then
            cmb.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Same binding as AccessCaricaCombo, for a DataGridView combo cell, without setting a style or
    ''' a selection.
    ''' </summary>
    Public Sub AccessCaricaComboGrid(ByVal cmb As System.Windows.Forms.DataGridViewComboBoxCell, ByVal strconn As String, ByVal Strsql As String, ByVal Seleziona As Boolean)

        Dim myTable As DataTable
        myTable = LeggiTabellaAccess(strconn, Strsql)
        cmb.DataSource = myTable
        cmb.DisplayMember = "Descrizione"

        cmb.ValueMember = "CODICE"

    End Sub
    ''' <summary>
    ''' Returns the first column of the first row of MyQuery as text, or an empty string when the
    ''' query yields no row, because ExecuteScalar then gives Nothing.
    ''' </summary>
    Public Function LeggiDescrizionedbAccess(ByVal myAccessConn As String, ByVal MyQuery As String) As String

        Dim accmsgcn As OleDbConnection
        accmsgcn = New OleDbConnection(myAccessConn)
        accmsgcn.Open()
        Dim comando1 As OleDbCommand = New OleDbCommand(MyQuery, accmsgcn)

        Dim descrizione As String = comando1.ExecuteScalar()
        accmsgcn.Close()
        If IsNothing(descrizione) Then
            Return ""
        Else
            Return descrizione

        End If

    End Function

End Module
