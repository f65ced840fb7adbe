' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which does not exist off Windows.
' It declares only the System.Data.OleDb members the program calls and hands the work on to SQLite
' (Microsoft.Data.Sqlite): the database file the connection string names is an SQLite file, read
' and written as Jet would for the SQL this program sends.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As Global.Microsoft.Data.Sqlite.SqliteConnection

        ''' <summary>
        ''' Only Data Source is read; the Jet password is ignored. A path with a drive letter is
        ''' taken under the folder named by DRIVE_C.
        ''' </summary>
        Public Sub New(connectionString As String)
            Dim percorso = Text.RegularExpressions.Regex.Match(connectionString, "Data Source=([^;]*)", Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            If Text.RegularExpressions.Regex.IsMatch(percorso, "^[A-Za-z]:\\") Then
                percorso = IO.Path.Combine(Environment.GetEnvironmentVariable("DRIVE_C"), percorso.Substring(3).Replace("\"c, "/"c))
            End If
            Dim stringa As New Global.Microsoft.Data.Sqlite.SqliteConnectionStringBuilder With {.DataSource = percorso, .Mode = Global.Microsoft.Data.Sqlite.SqliteOpenMode.ReadWrite, .Pooling = False}
            Sqlite = New Global.Microsoft.Data.Sqlite.SqliteConnection(stringa.ToString())
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        ''' <summary>
        ''' OLE DB binds by position, so the name is not kept.
        ''' </summary>
        Public Sub AddWithValue(parameterName As String, value As Object)
            Add(value)
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Prepara().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Prepara().ExecuteScalar()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' The Jet forms this program sends and their SQLite forms.
        ''' </summary>
        Private Shared ReadOnly DaJet As String(,) = {
            {"@@Identity", "last_insert_rowid()"},
            {"\bDELETE\s+\*\s+FROM\b", "DELETE FROM"},
            {"\blen\(", "length("}}

        ''' <summary>
        ''' Turns the Jet SQL into SQLite SQL and binds the parameters: each @name outside a quoted
        ''' literal takes the next value in the order they were added.
        ''' </summary>
        Friend Function Prepara() As Global.Microsoft.Data.Sqlite.SqliteCommand
            Dim sql = CommandText
            For i = 0 To DaJet.GetUpperBound(0)
                sql = Text.RegularExpressions.Regex.Replace(sql, DaJet(i, 0), DaJet(i, 1), Text.RegularExpressions.RegexOptions.IgnoreCase)
            Next
            Dim comando = Connection.Sqlite.CreateCommand()
            sql = Text.RegularExpressions.Regex.Replace(sql, "'[^']*'|@\w+",
                Function(m As Text.RegularExpressions.Match)
                    If m.Value.StartsWith("'") Then Return m.Value
                    Dim nome = "@p" & comando.Parameters.Count
                    comando.Parameters.AddWithValue(nome, ValoreJet(Parameters(comando.Parameters.Count)))
                    Return nome
                End Function)
            comando.CommandText = sql
            Return comando
        End Function

        ''' <summary>
        ''' Yes/No is stored as Jet stores it (-1 / 0), and a date as sortable text; a date before
        ''' the year 100, which Jet cannot hold, is refused as Jet refuses it.
        ''' </summary>
        Private Shared Function ValoreJet(valore As Object) As Object
            If TypeOf valore Is Boolean Then Return If(CBool(valore), -1, 0)
            If TypeOf valore Is Date AndAlso CDate(valore).Year < 100 Then Throw New OverflowException("Jet holds no date before the year 100")
            If TypeOf valore Is Date Then Return CDate(valore).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            Return valore
        End Function

    End Class

    Public Class OleDbDataAdapter

        Private ReadOnly comando As OleDbCommand

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            comando = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' With AddWithKey Jet also gives each text column its length; the SQLite schema declares none.
        ''' </summary>
        Public Property MissingSchemaAction As MissingSchemaAction

        ''' <summary>
        ''' Each column takes the type of its declared type, as Jet gives it; a computed column takes
        ''' the type of its values, and String where they mix.
        ''' </summary>
        Public Function Fill(dataSet As DataSet) As Integer
            Dim tabella = dataSet.Tables.Add("Table")
            Using lettore = comando.Prepara().ExecuteReader()
                Dim righe As New List(Of Object())
                Dim tipi(lettore.FieldCount - 1) As String
                While lettore.Read()
                    Dim valori(lettore.FieldCount - 1) As Object
                    lettore.GetValues(valori)
                    For i = 0 To valori.Length - 1
                        If Not IsDBNull(valori(i)) Then
                            Dim tipo = lettore.GetDataTypeName(i).ToUpperInvariant()
                            tipi(i) = If(tipi(i) Is Nothing OrElse tipi(i) = tipo, tipo, "TEXT")
                        End If
                    Next
                    righe.Add(valori)
                End While
                For i = 0 To lettore.FieldCount - 1
                    tabella.Columns.Add(lettore.GetName(i), TipoNet(tipi(i)))
                Next
                For Each valori In righe
                    For i = 0 To valori.Length - 1
                        If Not IsDBNull(valori(i)) Then valori(i) = Converti(valori(i), tabella.Columns(i).DataType)
                    Next
                    tabella.Rows.Add(valori)
                Next
                Return righe.Count
            End Using
        End Function

        Private Shared Function TipoNet(tipo As String) As Type
            If tipo Is Nothing Then Return GetType(String)
            If tipo.Contains("DATE") OrElse tipo.Contains("TIME") Then Return GetType(Date)
            If tipo = "YESNO" Then Return GetType(Boolean)
            If tipo.Contains("INT") Then Return GetType(Integer)
            If tipo = "DOUBLE" OrElse tipo = "REAL" Then Return GetType(Double)
            Return GetType(String)
        End Function

        ''' <summary>
        ''' A date written as text other than the stored form is read with the machine's date format,
        ''' as Jet reads it.
        ''' </summary>
        Private Shared Function Converti(valore As Object, tipo As Type) As Object
            If tipo Is GetType(Date) AndAlso TypeOf valore Is String Then
                Dim data As Date
                If Date.TryParseExact(CStr(valore), {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, data) Then Return data
                Return Date.Parse(CStr(valore), Globalization.CultureInfo.CurrentCulture)
            End If
            If tipo Is GetType(Boolean) Then Return Convert.ToInt64(valore) <> 0
            Return Convert.ChangeType(valore, tipo, Globalization.CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
