''' <summary>
''' Holds the program-wide state every module shares: connection settings, the logged-in user,
''' default dates and account codes, and the values kept when an article is picked. DreamConn stays
''' empty until Access.setConnections fills it from mydatabaseDream, so the database path must be
''' set first. The nested classes are plain field records for products, articles, customers, work
''' sheets and their detail lines, and statiEnum names the numeric states 0 to 5.
''' </summary>
Module Dichiarazioni
    Public mystriconn As String                             '   è preso da Dream2000 stringar connessione
    Public mydatabaseDream As String                        '  Dream2000.mdb
    Public druser As String                             '   UTENTE PER CONNESSIONE DB
    Public drpwd As String                              '   PASSWORD PER CONNESSIONE DB
    Public drdeposito As String                         '   codice deposito magazzino
    Public versioneSql As Boolean = True               '   se true è la versione su server  definito in Dream.ini
    Public mastrocli As String = "0104"                 '    mastro dei clienti
    Public mastrofor As String = "0201"                 '   mastro dei fornitori
    Public drsqldbname As String

    Public draction As String                         ' operazione da fare (gestione anagrafiche)
    '                                               ' N= nuovo, M= modifica, C= copia, O= cancella, V= leggi
    '		--------------------------------------- Parametri requisiti in posizionai nel menu


    Public DreamConn As String                          '  Stringa di connessione al database Dream2000
    Public user_id As Long                              ' id Utente di Dream2000
    Public user_utente As String
    Public user_ruolo As String

    ''' <summary>
    ''' Taken once when the module is first used, so it keeps that day even if the program stays
    ''' open past midnight.
    ''' </summary>
    Public dataSys As Date = Date.Today
    ''' <summary>
    ''' The text literal is converted to a Date at startup; since day and month are both 01 it reads
    ''' the same under day-first and month-first date formats.
    ''' </summary>
    Public DataFittizia As Date = "01/01/2000"

    ' RECUPERO ARTICOLO

    Public sell_doc_artid As Long
    Public sell_doc_codart As String
    Public sell_doc_desart As String
    Public sell_doc_prezzo As Double
    Public sell_doc_um As String

    Public Selected_Conto As String = ""

    Public Opsys As String = "01"
    Public myAccessPwd As String = "<db-password>"
    Public myArchivePassword As String = "<archive-password>"

    Public Class SchedaProdotto
        Friend IdProdotto As Integer
        Friend Targa As String
        Friend Prodotto As String
        Friend Modello As String
        Friend Telaio As String
        Friend KM As Integer
        Friend DataAcq As String
        Friend inGaranzia As Boolean

    End Class
    Public Class SchedaArticolo
        Friend Codart As String
        Friend Codean As String
        Friend Descrizione As String
        Friend UM As String
        Friend Prezzo As Double
        Friend UltimoCosto As Double
    End Class
    ''' <summary>
    ''' One shared instance, so a value written to it by any module replaces the previous one for
    ''' every other reader.
    ''' </summary>
    Public mySharedArticolo As New SchedaArticolo
    Public Class SchedaCliente
        Friend IdCliente As Integer
        Friend CodConto As String
        Friend Nominativo As String
        Friend Indirizzo As String
        Friend Citta As String
        Friend NsRif As String
        Friend Telefono As String
        Friend Cellulare As String
    End Class

    ''' <summary>
    ''' Explicit values keep each code fixed even if members are reordered or added.
    ''' </summary>
    Enum statiEnum
        Aperto = 0
        Terminato = 1
        Fatturato = 2
        Sospeso = 3
        InCorso = 4
        Esterno = 5

    End Enum
    Public Class SchedaLavorazione
        Friend Id As Integer
        Friend DataScheda As Date
        Friend Alfanum As String
        Friend NumPra As Integer
        Friend Annreg As Integer
        ''' <summary>
        ''' Cliente and Prodotto start as Nothing, since New only allocates RichiesteCliente; they
        ''' must be assigned before their fields are read.
        ''' </summary>
        Friend Cliente As SchedaCliente
        Friend Prodotto As SchedaProdotto
        Friend RichiesteCliente() As String
        Friend DataConsegna As Date
        Friend Status As Integer
        Friend DataFineLavoro As String
        Friend Annotazioni As String
        Friend sePreventivo As Boolean
        Friend Costi As Double
        Friend Ricavi As Double
        Friend Margine As Double
        Friend PercMargine As Double
        Friend RifDoc As String
        Public Sub New()

            ' An upper bound of 6 gives seven slots, indexes 0 to 6, each starting as Nothing.
            ReDim RichiesteCliente(6)
        End Sub

    End Class
    ''' <summary>
    ''' Also the data source of AppoAccessConnectionString below.
    ''' </summary>
    Public tempDatabase As String = "C:\Dream2000\addin\lavorazioni\tmp_schedalav.mdb"                         ' serve per clonare lo schema del database e creare  documenti di vendita
    Public Class DettaglioLavorazione
        Friend Id As Integer
        Friend DataRiga As Date
        Friend IdPratica As Integer
        Friend annreg As String
        Friend NumPra As Integer
        Friend CodArt As String
        Friend Descrizione As String
        Friend UM As String
        Friend Qta As Double
        Friend PrezzoUn As Double
        Friend SC1 As Double
        Friend SC2 As Double
        Friend SC3 As Double
        Friend PrezzoTot As Double
        Friend DataDettaglio As Date
        Friend Annotazioni As String
        Friend CostoUnitario As Double
        Friend CostoTotale As Double
    End Class
    Public Class SchedaDettagliLavorazioni
        ''' <summary>
        ''' Created with the instance, so Righe starts as an empty list rather than Nothing.
        ''' </summary>
        Public Righe As New List(Of DettaglioLavorazione)
    End Class
    Public tipoDOC_MOVMAG As String = "ZZ"
    ''' <summary>
    ''' Built from tempDatabase when the module initialises, which works because tempDatabase is
    ''' declared above; changing tempDatabase later does not update this string. Its password
    ''' segment is empty, unlike DreamConn.
    ''' </summary>
    Public AppoAccessConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & tempDatabase & "; Jet OLEDB:Database Password=;"

End Module
