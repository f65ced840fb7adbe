' Test bench: a sample database of its own for each test, the program's windows run on one UI
' thread, and the dialogs they open answered from the test.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class Banco
    Implements IDisposable

    Protected ReadOnly Cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "lavorazioni-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Database As String = IO.Path.Combine(Cartella, "erp.mdb")
    Protected ReadOnly DatabaseStampa As String = IO.Path.Combine(Cartella, "C", "Dream2000", "addin", "lavorazioni", "tmp_schedalav.mdb")

    ''' <summary>
    ''' The text of every dialog the program opened, in order.
    ''' </summary>
    Protected ReadOnly Messaggi As New List(Of String)
    Private ReadOnly Risposte As New Queue(Of Action(Of Form))
    Private ReadOnly Avvistati As New HashSet(Of Form)
    Private ReadOnly Gestiti As New HashSet(Of Form)
    Private WithEvents Orologio As Timer

    Private Shared ReadOnly Lavori As New Concurrent.BlockingCollection(Of Action)
    Private Shared Filo As Threading.Thread

    ' The program reads its two arguments from the process's command line, which Mono lets the
    ' test set.
    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(argc As Integer, argv As String()) As Integer
    End Function

    ''' <summary>
    ''' Builds the sample database from the same files as the README's start command.
    ''' </summary>
    Protected Sub New()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(DatabaseStampa))
        Environment.SetEnvironmentVariable("DRIVE_C", IO.Path.Combine(Cartella, "C"))
        Esegui(Database, IO.File.ReadAllText(Radice("src/Lavorazioni.sql")) & IO.File.ReadAllText(Radice("stubs/erp.sql")))
        Esegui(DatabaseStampa, IO.File.ReadAllText(Radice("src/tmp_schedalav.sql")))
    End Sub

    Protected Shared Function Radice(percorso As String) As String
        Dim cartella = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(cartella, percorso))
            cartella = IO.Path.GetDirectoryName(cartella.TrimEnd("/"c))
        Loop
        Return IO.Path.Combine(cartella, percorso)
    End Function

    Private Shared Function Esegui(file As String, sql As String) As List(Of Object())
        Using conn As New Microsoft.Data.Sqlite.SqliteConnection("Data Source=" & file & ";Pooling=False")
            conn.Open()
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Dim righe As New List(Of Object())
            Using lettore = cmd.ExecuteReader()
                While lettore.Read()
                    Dim valori(lettore.FieldCount - 1) As Object
                    lettore.GetValues(valori)
                    righe.Add(valori)
                End While
            End Using
            Return righe
        End Using
    End Function

    ''' <summary>
    ''' The rows a query finds in the ERP database (or in the print database), read straight
    ''' from SQLite.
    ''' </summary>
    Protected Function Righe(sql As String, Optional file As String = Nothing) As List(Of Object())
        Return Esegui(If(file, Database), sql)
    End Function

    Protected Function Valore(sql As String, Optional file As String = Nothing) As Object
        Return Righe(sql, file)(0)(0)
    End Function

    ''' <summary>
    ''' Runs the test body on the one UI thread all tests share.
    ''' </summary>
    Protected Sub InUI(corpo As Action)
        If Filo Is Nothing Then
            Filo = New Threading.Thread(Sub()
                                            For Each lavoro In Lavori.GetConsumingEnumerable()
                                                lavoro()
                                            Next
                                        End Sub) With {.IsBackground = True}
            Filo.SetApartmentState(Threading.ApartmentState.STA)
            Filo.Start()
        End If
        Dim errore As Exception = Nothing
        Dim fatto As New Threading.ManualResetEventSlim()
        Lavori.Add(Sub()
                       Try
                           Orologio = New Timer With {.Interval = 50, .Enabled = True}
                           corpo()
                       Catch ex As Exception
                           errore = ex
                       Finally
                           Orologio.Dispose()
                           For Each aperto In Application.OpenForms.Cast(Of Form)().ToList()
                               aperto.Dispose()
                           Next
                           fatto.Set()
                       End Try
                   End Sub)
        Assert.True(fatto.Wait(TimeSpan.FromMinutes(1)), "the test body did not end")
        If errore IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(errore).Throw()
    End Sub

    ''' <summary>
    ''' Opens the main window as the ERP starts the program: with the database file and the
    ''' operator code as its command line.
    ''' </summary>
    Protected Function ApriVista(Optional operatore As String = "01") As FrmVistaLavorazioni
        Dim argomenti = {"Lavorazioni.exe", Database, operatore}
        mono_runtime_set_main_args(argomenti.Length, argomenti)
        Dim vista As New FrmVistaLavorazioni
        vista.Show()
        Application.DoEvents()
        Return vista
    End Function

    ''' <summary>
    ''' The main window's row of a job card.
    ''' </summary>
    Protected Shared Function Riga(vista As FrmVistaLavorazioni, id As Integer) As DataGridViewRow
        Return vista.Grid1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("Id").Value) = id)
    End Function

    ''' <summary>
    ''' The next dialogs the program opens get these answers, in order; one with no answer left is
    ''' cancelled. Every dialog's text is kept in Messaggi.
    ''' </summary>
    Protected Sub Rispondi(ParamArray risposte As Action(Of Form)())
        For Each risposta In risposte
            Me.Risposte.Enqueue(risposta)
        Next
    End Sub

    Protected Shared Function Premi(pulsante As DialogResult) As Action(Of Form)
        Return Sub(dialogo) dialogo.DialogResult = pulsante
    End Function

    Protected Shared Function Compila(Of T As Form)(azione As Action(Of T)) As Action(Of Form)
        Return Sub(dialogo) azione(DirectCast(dialogo, T))
    End Function

    Private Sub Orologio_Tick(sender As Object, e As EventArgs) Handles Orologio.Tick
        For Each dialogo In Application.OpenForms.Cast(Of Form)().ToList()
            ' A dialog is answered from the tick after the one that first sees it, once its modal
            ' loop runs.
            If dialogo.Modal AndAlso dialogo.Visible AndAlso Not Avvistati.Add(dialogo) AndAlso Gestiti.Add(dialogo) Then
                Dim testo = dialogo.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messaggi.Add(If(testo Is Nothing, dialogo.Text, CStr(testo.GetValue(dialogo))))
                Dim risposta = If(Risposte.Count = 0, Premi(DialogResult.Cancel), Risposte.Dequeue())
                ' Run from the message loop, not inside the tick, so the timer also answers the
                ' dialogs this answer opens. An answer that fails closes its dialog.
                dialogo.BeginInvoke(Sub()
                                        Try
                                            risposta(dialogo)
                                        Catch ex As Exception
                                            Messaggi.Add(ex.Message)
                                            dialogo.DialogResult = DialogResult.Cancel
                                        End Try
                                    End Sub)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Cartella, True)
    End Sub

End Class
