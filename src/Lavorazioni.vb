' Reads and writes workshop job sheets (schede lavorazione) for vehicles, their line items, stock
' movements and a print buffer, all in Access databases through OleDb. Lookups go through
' LeggiTabellaAccess on AppoAccessConnectionString, with SQL text built by concatenation after
' doubling single quotes, and they map NULL columns to empty strings, zero, False or a default
' date. Writes open their own connection on DreamConn with parameterised commands, then return the
' new identity or a Boolean; on an exception they show a MsgBox and return 0 or False. Header rows
' live in ORDINILAV, line items in ORDINILAV_CODICI linked by PRATICAID, and stock movements in
' MOVMAG. Printing empties TABFAT01, fills it through ScriviStampaFAT01 and then opens frmStampa
' on a Crystal Reports file.
Imports Lavorazioni.Access
Imports Lavorazioni.Dichiarazioni
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


''' <summary>
''' Members of a VB Module are shared and project-wide, so forms call these functions directly
''' without creating an instance or qualifying the name.
''' </summary>
Module Lavorazioni


    ''' <summary>
    ''' Returns True for Nothing, for an empty string, or for a string made only of whitespace. For
    ''' example, "  " followed by a tab gives True, while " a " gives False because 'a' is not
    ''' whitespace.
    ''' </summary>
    Function IsNullOrBlank(ByVal str As String) As Boolean
        If String.IsNullOrEmpty(str) Then
            Return True
        End If
        ' Stops at the first non-whitespace character, so a long string that starts with a letter
        ' is decided after one step. If the loop ends without finding one, every character was
        ' whitespace.
        For Each ch As Char In str
            If Not Char.IsWhiteSpace(ch) Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Prepares and shows the printout for one job sheet, in a fixed order: clear the print table,
    ''' write the sheet's row, then open the report viewer. The report reads TABFAT01, so that order
    ''' is what makes it show this sheet and no other.
    ''' </summary>
    Public Sub stampaDocumento(ByVal miaSchedaLav As SchedaLavorazione)

        ' Deletes every row in TABFAT01 first, so that after the insert below the table holds only
        ' this sheet's row. Without the delete, earlier sheets would remain and appear in the
        ' report.
        ACCESSEseguiQuery(Dichiarazioni.AppoAccessConnectionString, "DELETE  * FROM TABFAT01")
        ' ScriviStampaFAT01 returns the new identity, or 0 when it caught an exception. Any
        ' positive value counts as success, while 0 stops here before the report is opened.
        If (ScriviStampaFAT01(miaSchedaLav) > 0) Then
            MessageBox.Show("Dati di stampa correttamente preparati")

        Else
            MessageBox.Show("Problemi preparazione dati di stampa")
            Return
        End If

        ' ShowDialog is modal, so this method does not return until the user closes the print
        ' form.
        Dim mystampa As New frmStampa()
        ' The report file path is fixed, so the .rpt file must exist at exactly this location on
        ' every machine that prints.
        mystampa.nomeReport = "c:\Dream2000\addin\lavorazioni\acc-cliente.rpt"
        mystampa.descrizioneReport = "Stampa Scheda Lavorazione Officina"
        mystampa.ShowDialog()

        End Sub

    ''' <summary>
    ''' Builds a SchedaProdotto for a licence plate from the latest recorded work order for that
    ''' plate, so a new sheet can be prefilled. The Targa field is always the plate that was passed
    ''' in. Every other field is either copied from the first row found or set to a default when
    ''' there is no row or the column is NULL.
    ''' </summary>
    Public Function getDatiTarga(ByVal miaTarga As String) As SchedaProdotto
        Dim mySchedaProdotto As New SchedaProdotto
        Dim appoComando As String
        Dim appoTab As DataTable
        appoComando = "Select praticaid, data, targa, prodotto, modello, km, telaionum, garanzia, dataacq From ordinilav As OuterQuery "
        ' Single quotes in the plate are doubled so they stay inside the SQL string literal. For
        ' example, AB'12 becomes 'AB''12' in the query text.
        appoComando = appoComando & " Where targa = '" & Replace(miaTarga, "'", "''") & "'"
        ' The two subqueries narrow the result to one work order. The first keeps only rows whose
        ' data equals the latest data within the same praticaid. The second keeps only the highest
        ' praticaid recorded for this plate. If a plate has orders 5 and 9, only order 9 is kept,
        ' and only at its latest date.
        appoComando = appoComando & " And OuterQuery.data = (Select Max(InnerQuery.data) From ordinilav As InnerQuery "
        appoComando = appoComando & " Where InnerQuery.praticaid = OuterQuery.praticaid)"
        appoComando = appoComando & " And  OuterQuery.praticaid = (SELECT Max(InnerQuery2.praticaid) FROM ordinilav AS InnerQuery2 "
        appoComando = appoComando & " WHERE InnerQuery2.targa = '" & Replace(miaTarga, "'", "''") & "')"
        appoTab = LeggiTabellaAccess(AppoAccessConnectionString, appoComando)
        ' Only Rows(0) is read. If several rows share the same praticaid and the same maximum
        ' date, the provider decides which row comes first.
        If appoTab.Rows.Count > 0 Then
            mySchedaProdotto.Targa = miaTarga
            ' Items are read by their position in the select list: 3 prodotto, 4 modello, 5 km, 6
            ' telaionum, 7 garanzia, 8 dataacq. Positions 0 to 2 are selected but not used here.
            If Not IsDBNull(appoTab.Rows(0).Item(3)) Then
                mySchedaProdotto.Prodotto = appoTab.Rows(0).Item(3)
            Else
                mySchedaProdotto.Prodotto = ""
            End If
            If Not IsDBNull(appoTab.Rows(0).Item(4)) Then
                mySchedaProdotto.Modello = appoTab.Rows(0).Item(4)
            Else
                mySchedaProdotto.Modello = ""
            End If

            If Not IsDBNull(appoTab.Rows(0).Item(5)) Then
                mySchedaProdotto.KM = appoTab.Rows(0).Item(5)
            Else
                mySchedaProdotto.KM = 0
            End If
            If Not IsDBNull(appoTab.Rows(0).Item(6)) Then
                mySchedaProdotto.Telaio = appoTab.Rows(0).Item(6)
            Else
                mySchedaProdotto.Telaio = ""
            End If
            If Not IsDBNull(appoTab.Rows(0).Item(7)) Then
                mySchedaProdotto.inGaranzia = appoTab.Rows(0).Item(7)
            Else
                mySchedaProdotto.inGaranzia = False
            End If
            If Not IsDBNull(appoTab.Rows(0).Item(8)) Then
                mySchedaProdotto.DataAcq = appoTab.Rows(0).Item(8)
            Else
                ' A NULL purchase date falls back to today's date rather than to an empty value.
                ' getDatiLavorazione uses the same default.
                mySchedaProdotto.DataAcq = Date.Today
            End If
            
        Else
            ' When the plate has no orders, the defaults match those used for NULL columns, so
            ' callers get a fully set object in both cases.
            mySchedaProdotto.Targa = miaTarga
            mySchedaProdotto.Prodotto = ""
            mySchedaProdotto.Modello = ""
            mySchedaProdotto.KM = 0
            mySchedaProdotto.Telaio = ""
            mySchedaProdotto.inGaranzia = False
            mySchedaProdotto.DataAcq = Date.Today
        End If
        Return mySchedaProdotto
    End Function

    ''' <summary>
    ''' Runs the same latest-order query as getDatiTarga but returns only its praticaid. It returns
    ''' 0 when the plate has no order, so callers can test for 0 to mean "not found".
    ''' </summary>
    Function getIdDatiTarga(ByVal miaTarga As String) As Integer
        Dim appoIdPratica As Integer = 0
        Dim appoComando As String
        Dim appoTab As DataTable

        appoComando = "Select praticaid, data From ordinilav As OuterQuery "
        appoComando = appoComando & " Where targa = '" & Replace(miaTarga, "'", "''") & "'"
        appoComando = appoComando & " And OuterQuery.data = (Select Max(InnerQuery.data) From ordinilav As InnerQuery "
        appoComando = appoComando & " Where InnerQuery.praticaid = OuterQuery.praticaid)"
        appoComando = appoComando & " And  OuterQuery.praticaid = (SELECT Max(InnerQuery2.praticaid) FROM ordinilav AS InnerQuery2 "
        appoComando = appoComando & " WHERE InnerQuery2.targa = '" & Replace(miaTarga, "'", "''") & "')"
        appoTab = LeggiTabellaAccess(AppoAccessConnectionString, appoComando)
        ' The praticaid column is converted with CType, so a non-numeric value would raise an
        ' exception here. Nothing in this method catches it.
        If appoTab.Rows.Count > 0 Then appoIdPratica = CType(appoTab.Rows(0).Item(0), Integer)
        Return appoIdPratica

    End Function
    ''' <summary>
    ''' Loads a customer from the piacon table by account reference. The account code passed in is
    ''' copied into CodConto as it is, and the other fields come from the first matching row.
    ''' </summary>
    Function getDatiCliente(ByVal myCodiceCliente As String) As SchedaCliente
        Dim mySchedaCliente As New SchedaCliente
        Dim appoTabella As DataTable

        ' The select list positions used below are 2 ragsoc, 3 indirizzo, 4 cap, 5 citta, 6
        ' provincia, 7 telefono1 and 8 telefono2. Columns mastro and codice are selected but not
        ' read.
        appoTabella = LeggiTabellaAccess(AppoAccessConnectionString, "select mastro, codice, ragsoc, indirizzo, cap, citta, provincia, telefono1, telefono2 from piacon where rifconto = '" & Replace(myCodiceCliente, "'", "''") & "'")
        mySchedaCliente.CodConto = myCodiceCliente
        ' The method reads Rows(0) with no check on the row count, so it needs a piacon row whose
        ' rifconto matches. ScriviStampaFAT01 calls it only when CodConto is not empty.
        mySchedaCliente.Nominativo = appoTabella.Rows(0).Item(2)
        If Not IsDBNull(appoTabella.Rows(0).Item(3)) Then
            ' The address is the street and postal code joined by a space, giving something like
            ' "Via Roma 1 20100".
            mySchedaCliente.Indirizzo = appoTabella.Rows(0).Item(3) + " " + appoTabella.Rows(0).Item(4)
        Else
            mySchedaCliente.Indirizzo = ""
        End If
        If Not IsDBNull(appoTabella.Rows(0).Item(5)) Then
            ' The city is followed by the province in brackets. For example, citta "Milano" and
            ' provincia "MI" give "Milano (MI)".
            mySchedaCliente.Citta = appoTabella.Rows(0).Item(5) + " (" + appoTabella.Rows(0).Item(6) + ")"
        Else
            mySchedaCliente.Citta = ""

        End If
        If Not IsDBNull(appoTabella.Rows(0).Item(7)) Then
            ' telefono1 becomes Telefono and telefono2 becomes Cellulare.
            mySchedaCliente.Telefono = appoTabella.Rows(0).Item(7)
        Else
            mySchedaCliente.Telefono = ""

        End If
        If Not IsDBNull(appoTabella.Rows(0).Item(8)) Then
            mySchedaCliente.Cellulare = appoTabella.Rows(0).Item(8)
        Else
            mySchedaCliente.Cellulare = ""

        End If

        Return mySchedaCliente

    End Function

    ''' <summary>
    ''' Looks up an article by a code that may be either its internal code or its EAN barcode. It
    ''' returns Nothing when no article matches, so callers must test the result before using it.
    ''' </summary>
    Function getDatiArticolo(ByVal myCodiceArticolo As String) As SchedaArticolo
        Dim mySchedaArticolo As SchedaArticolo = Nothing
        Dim appoTabella As DataTable

        ' The same input is compared against both codart and codean. If the code matches one
        ' article's codart and another article's codean, only the first row returned is used.
        appoTabella = LeggiTabellaAccess(AppoAccessConnectionString, "select codart, codean, desart, unmis, prezzo1, ultimocosto from articoli where codart = '" & Replace(myCodiceArticolo, "'", "''") & "' or codean ='" & Replace(myCodiceArticolo, "'", "''") & "'")
        If appoTabella.Rows.Count > 0 Then
            ' The object is created only when a row exists, which is why Nothing is the "not
            ' found" signal.
            mySchedaArticolo = New SchedaArticolo
            If Not IsDBNull(appoTabella.Rows(0).Item(0)) Then
                mySchedaArticolo.Codart = appoTabella.Rows(0).Item(0)
            Else
                mySchedaArticolo.Codart = ""
            End If
            If Not IsDBNull(appoTabella.Rows(0).Item(1)) Then
                mySchedaArticolo.Codean = appoTabella.Rows(0).Item(1)
            Else
                mySchedaArticolo.Codean = ""
            End If
            If Not IsDBNull(appoTabella.Rows(0).Item(2)) Then
                mySchedaArticolo.Descrizione = appoTabella.Rows(0).Item(2)
            Else
                mySchedaArticolo.Descrizione = ""
            End If
            If Not IsDBNull(appoTabella.Rows(0).Item(3)) Then
                mySchedaArticolo.UM = appoTabella.Rows(0).Item(3)
            Else
                mySchedaArticolo.UM = ""
            End If
            ' prezzo1 maps to Prezzo and ultimocosto maps to UltimoCosto. NULL in either column
            ' becomes 0.
            If Not IsDBNull(appoTabella.Rows(0).Item(4)) Then
                mySchedaArticolo.Prezzo = appoTabella.Rows(0).Item(4)
            Else
                mySchedaArticolo.Prezzo = 0
            End If
            If Not IsDBNull(appoTabella.Rows(0).Item(5)) Then
                mySchedaArticolo.UltimoCosto = appoTabella.Rows(0).Item(5)
            Else
                mySchedaArticolo.UltimoCosto = 0
            End If


        End If

        Return mySchedaArticolo

    End Function


    ''' <summary>
    ''' Rebuilds a whole SchedaLavorazione, including a nested SchedaCliente and SchedaProdotto,
    ''' from the ORDINILAV row with the given praticaid. The customer and product values come from
    ''' the copies stored on the order, not from piacon or from other orders.
    ''' </summary>
    Public Function getDatiLavorazione(ByVal myCodicePratica As Integer) As SchedaLavorazione
        Dim mySchedaLav As New SchedaLavorazione
        ' appoDa is Nothing, so null delivery and end-of-work dates stay empty instead of
        ' defaulting to the current date.
        Dim appoDa As Date? = Nothing
        Dim appoComando As String
        Dim appoTab As DataTable
        ' The index used for each column below depends on this select list order. Adding or moving
        ' a column here means changing every Item(n) in the With block.
        appoComando = "select NUMPRA, ALFANUM, DATA, CODCONTO, NOMINATIVO, INDIRIZZO, CITTA, TELEFONI, CELLULARE, TARGA, PRODOTTO, MODELLO, TELAIONUM, KM, GARANZIA,  ESITO, "
        appoComando = appoComando & " RICHIESTA1, RICHIESTA2, RICHIESTA3, RICHIESTA4, RICHIESTA5, RICHIESTA6, Data_cons, Dataacq, Consegnatoil, specialista, annotazioni, PREVENTIVO, Annreg, TOT_COSTI, TOT_RICAVI, TOT_MARGINE, PERC_MARGINE "
        ' praticaid is an Integer made into text, so no quoting is needed.
        appoComando = appoComando & " from ORDINILAV where praticaid = " & myCodicePratica.ToString
        appoTab = LeggiTabellaAccess(AppoAccessConnectionString, appoComando)

        Dim mySchedaCliente As New SchedaCliente
        Dim mySchedaProdotto As New SchedaProdotto
        ' When no row matches, the method returns the freshly created SchedaLavorazione with none
        ' of these fields set. Its Cliente and Prodotto keep whatever the SchedaLavorazione
        ' constructor gives them.
        If appoTab.Rows.Count > 0 Then
            With mySchedaLav

                ' NumPra is read with no NULL check, unlike the fields after it.
                .NumPra = appoTab.Rows(0).Item(0)
                ' IIf evaluates both of its branches and returns Object, and the value is
                ' converted when it is assigned to the property. A NULL ALFANUM becomes "*" and a
                ' NULL DATA becomes DataFittizia.
                .Alfanum = IIf(IsDBNull(appoTab.Rows(0).Item(1)), "*", appoTab.Rows(0).Item(1))
                .DataScheda = IIf(IsDBNull(appoTab.Rows(0).Item(2)), DataFittizia, appoTab.Rows(0).Item(2))
                '--- inserire dati cliente (ricostruzione scheda) 
                With mySchedaCliente
                    .CodConto = IIf(IsDBNull(appoTab.Rows(0).Item(3)), "", appoTab.Rows(0).Item(3))
                    .Nominativo = IIf(IsDBNull(appoTab.Rows(0).Item(4)), "", appoTab.Rows(0).Item(4))
                    .Indirizzo = IIf(IsDBNull(appoTab.Rows(0).Item(5)), "", appoTab.Rows(0).Item(5))
                    .Citta = IIf(IsDBNull(appoTab.Rows(0).Item(6)), "", appoTab.Rows(0).Item(6))
                    .Telefono = IIf(IsDBNull(appoTab.Rows(0).Item(7)), "", appoTab.Rows(0).Item(7))
                    .Cellulare = IIf(IsDBNull(appoTab.Rows(0).Item(8)), "", appoTab.Rows(0).Item(8))
                    ' Index 25 is the specialista column. It is stored on the customer as NsRif,
                    ' and ScriviSchedaLavorazione writes NsRif back to SPECIALISTA, so the value
                    ' makes the round trip.
                    .NsRif = IIf(IsDBNull(appoTab.Rows(0).Item(25)), "", appoTab.Rows(0).Item(25))

                End With

                .Cliente = mySchedaCliente


                '--- inserire dati prodotto cliente (ricostruzione scheda)
                With mySchedaProdotto
                    .Targa = IIf(IsDBNull(appoTab.Rows(0).Item(9)), "", appoTab.Rows(0).Item(9))
                    .Prodotto = IIf(IsDBNull(appoTab.Rows(0).Item(10)), "", appoTab.Rows(0).Item(10))
                    .Modello = IIf(IsDBNull(appoTab.Rows(0).Item(11)), "", appoTab.Rows(0).Item(11))
                    .Telaio = IIf(IsDBNull(appoTab.Rows(0).Item(12)), "", appoTab.Rows(0).Item(12))
                    .KM = IIf(IsDBNull(appoTab.Rows(0).Item(13)), 0, appoTab.Rows(0).Item(13))
                    .inGaranzia = IIf(IsDBNull(appoTab.Rows(0).Item(14)), False, appoTab.Rows(0).Item(14))
                    ' Index 23 is Dataacq. A NULL value becomes today's date, the same rule
                    ' getDatiTarga uses.
                    .DataAcq = IIf(IsDBNull(appoTab.Rows(0).Item(23)), Date.Today, appoTab.Rows(0).Item(23))

                End With
                .Prodotto = mySchedaProdotto

                ' Index 15 is ESITO, loaded as Status, and a NULL value gives 0.
                .Status = IIf(IsDBNull(appoTab.Rows(0).Item(15)), 0, appoTab.Rows(0).Item(15))
                ' Indexes 16 to 21 fill RichiesteCliente(0) to (5), so the array must already hold
                ' at least six slots.
                .RichiesteCliente(0) = IIf(IsDBNull(appoTab.Rows(0).Item(16)), "", appoTab.Rows(0).Item(16))
                .RichiesteCliente(1) = IIf(IsDBNull(appoTab.Rows(0).Item(17)), "", appoTab.Rows(0).Item(17))
                .RichiesteCliente(2) = IIf(IsDBNull(appoTab.Rows(0).Item(18)), "", appoTab.Rows(0).Item(18))
                .RichiesteCliente(3) = IIf(IsDBNull(appoTab.Rows(0).Item(19)), "", appoTab.Rows(0).Item(19))
                .RichiesteCliente(4) = IIf(IsDBNull(appoTab.Rows(0).Item(20)), "", appoTab.Rows(0).Item(20))
                .RichiesteCliente(5) = IIf(IsDBNull(appoTab.Rows(0).Item(21)), "", appoTab.Rows(0).Item(21))
                ' Index 22 is Data_cons and index 24 is Consegnatoil.
                .DataConsegna = IIf(IsDBNull(appoTab.Rows(0).Item(22)), appoDa, appoTab.Rows(0).Item(22))

                .DataFineLavoro = IIf(IsDBNull(appoTab.Rows(0).Item(24)), appoDa, appoTab.Rows(0).Item(24))


                .Annotazioni = IIf(IsDBNull(appoTab.Rows(0).Item(26)), "", appoTab.Rows(0).Item(26))
                .sePreventivo = IIf(IsDBNull(appoTab.Rows(0).Item(27)), False, appoTab.Rows(0).Item(27))
                ' Indexes 28 to 32 hold the year and the four stored totals: costs, revenue,
                ' margin and margin percentage.
                .Annreg = IIf(IsDBNull(appoTab.Rows(0).Item(28)), 0, appoTab.Rows(0).Item(28))
                .Costi = IIf(IsDBNull(appoTab.Rows(0).Item(29)), 0, appoTab.Rows(0).Item(29))
                .Ricavi = IIf(IsDBNull(appoTab.Rows(0).Item(30)), 0, appoTab.Rows(0).Item(30))
                .Margine = IIf(IsDBNull(appoTab.Rows(0).Item(31)), 0, appoTab.Rows(0).Item(31))
                .PercMargine = IIf(IsDBNull(appoTab.Rows(0).Item(32)), 0, appoTab.Rows(0).Item(32))

            End With

        End If

      
        Return mySchedaLav
    End Function
    ''' <summary>
    ''' Loads every line item of one work order from ORDINILAV_CODICI into a
    ''' SchedaDettagliLavorazioni. An order with no items returns the object with Righe left as its
    ''' constructor creates it.
    ''' </summary>
    Public Function getDatiDettagliLavorazione(ByVal myCodicePratica As Integer) As SchedaDettagliLavorazioni
        Dim mySchedaDettLav As New SchedaDettagliLavorazioni

        Dim appoComando As String
        Dim appoTab As DataTable
        Dim myDettaglioLav As DettaglioLavorazione
        appoComando = "select ID, ANNREG, NUMPRA, CODART, DESART,  QTA, VALOREUN, SC1, SC2, SC3, VNETTO,UNMIS, DESAGG, Costo, CostoOrig, DATRIG "
        ' The query has no ORDER BY, so the items come back in whatever order the provider returns
        ' them.
        appoComando = appoComando & " from ORDINILAV_Codici where praticaid = " & myCodicePratica.ToString
        appoTab = LeggiTabellaAccess(AppoAccessConnectionString, appoComando)

        For Each dr As DataRow In appoTab.Rows
            myDettaglioLav = New DettaglioLavorazione
            ' ID is read with no NULL check. Each item keeps its Id so that
            ' AggiornaDettaglioLavorazione can update the same row later.
            myDettaglioLav.Id = dr(0)
            ' IdPratica is taken from the argument rather than from the row, because PRATICAID is
            ' not in the select list.
            myDettaglioLav.IdPratica = myCodicePratica
            myDettaglioLav.annreg = IIf(IsDBNull(dr(1)), "", dr(1))
            myDettaglioLav.NumPra = IIf(IsDBNull(dr(2)), "", dr(2))
            myDettaglioLav.CodArt = IIf(IsDBNull(dr(3)), "", dr(3))
            myDettaglioLav.Descrizione = IIf(IsDBNull(dr(4)), "", dr(4))
            myDettaglioLav.Qta = IIf(IsDBNull(dr(5)), 0, dr(5))
            myDettaglioLav.PrezzoUn = IIf(IsDBNull(dr(6)), 0, dr(6))
            myDettaglioLav.SC1 = IIf(IsDBNull(dr(7)), 0, dr(7))
            myDettaglioLav.SC2 = IIf(IsDBNull(dr(8)), 0, dr(8))
            myDettaglioLav.SC3 = IIf(IsDBNull(dr(9)), 0, dr(9))
            myDettaglioLav.PrezzoTot = IIf(IsDBNull(dr(10)), 0, dr(10))
            myDettaglioLav.UM = IIf(IsDBNull(dr(11)), 0, dr(11))
            myDettaglioLav.Annotazioni = IIf(IsDBNull(dr(12)), "", dr(12))
            ' The Costo column becomes CostoUnitario and CostoOrig becomes CostoTotale.
            ' ScriviDettaglioLavorazione and AggiornaDettaglioLavorazione write them back the same
            ' way.
            myDettaglioLav.CostoUnitario = IIf(IsDBNull(dr(13)), 0, dr(13))
            myDettaglioLav.CostoTotale = IIf(IsDBNull(dr(14)), 0, dr(14))
            ' A NULL DATRIG becomes DataFittizia, the same default used for the sheet date.
            myDettaglioLav.DataRiga = IIf(IsDBNull(dr(15)), DataFittizia, dr(15))

            mySchedaDettLav.Righe.Add(myDettaglioLav)

        Next
        Return mySchedaDettLav

    End Function

    ''' <summary>
    ''' Inserts a new ORDINILAV header from the sheet and returns its new PRATICAID, or 0 after
    ''' showing an error. Reads in this module use AppoAccessConnectionString, but this write goes
    ''' through DreamConn.
    ''' </summary>
    Function ScriviSchedaLavorazione(ByVal mySchedaLavoro As SchedaLavorazione) As Integer
        Try
            ' The Using block closes the connection whether the method returns normally or through
            ' the Catch.
            Using conn As New OleDbConnection(Dichiarazioni.DreamConn)
                conn.Open()
                Dim cmd As New OleDbCommand
                ' OleDb binds parameters by position, not by name. The AddWithValue calls below
                ' must therefore follow the same order as the placeholders in this VALUES list.
                cmd.CommandText = "INSERT INTO ORDINILAV " _
                    & " (ANNREG, NUMPRA, ALFANUM, DTAPROT, DATA, CODCONTO, NOMINATIVO, INDIRIZZO, CITTA, TELEFONI, CELLULARE, TARGA, PRODOTTO, MODELLO, TELAIONUM, KM, GARANZIA, " _
                    & " ESITO,  RICHIESTA1, RICHIESTA2, RICHIESTA3,RICHIESTA4, RICHIESTA5, RICHIESTA6, DATA_CONS, DATAACQ, CONSEGNATOIL, SPECIALISTA, ANNOTAZIONI, PREVENTIVO," _
                    & " TOT_COSTI, TOT_RICAVI, TOT_MARGINE, PERC_MARGINE) " _
                    & " VALUES " _
                    & " (@ANNREG, @NUMPRA, @ALFANUM, @DTAPROT, @DATA, @CODCONTO, @NOMINATIVO, @INDIRIZZO, @CITTA, @TELEFONI," _
                    & "@CELLULARE, @TARGA, @PRODOTTO, @MODELLO, @TELAIONUM, @KM, @GARANZIA, " _
                    & " @ESITO,  @RICHIESTA1, @RICHIESTA2, @RICHIESTA3, @RICHIESTA4, @RICHIESTA5, @RICHIESTA6, @DATA_CONS, @DATAACQ, @CONSEGNATOIL, @SPECIALISTA, " _
                    & " @ANNOTAZIONI, @PREVENTIVO, @TOT_COSTI, @TOT_RICAVI, @TOT_MARGINE, @PERC_MARGINE) "

                cmd.Connection = conn
                ' ANNREG is written as text holding only the four-digit year of DataScheda.
                Dim myAnnoReg As String = String.Format("{0:yyyy}", mySchedaLavoro.DataScheda)
                cmd.Parameters.AddWithValue("@ANNREG", myAnnoReg)
                cmd.Parameters.AddWithValue("@NUMPRA", mySchedaLavoro.NumPra)
                cmd.Parameters.AddWithValue("@ALFANUM", mySchedaLavoro.Alfanum)

                ' DTAPROT and DATA both receive the sheet date. When IsDate rejects the date, both
                ' are set to NULL.
                If IsDate(mySchedaLavoro.DataScheda) Then
                    cmd.Parameters.AddWithValue("@DTAPROT", mySchedaLavoro.DataScheda)
                    cmd.Parameters.AddWithValue("@DATA", mySchedaLavoro.DataScheda)
                Else
                    cmd.Parameters.AddWithValue("@DTAPROT", DBNull.Value)
                    cmd.Parameters.AddWithValue("@DATA", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("@CODCONTO", mySchedaLavoro.Cliente.CodConto)
                cmd.Parameters.AddWithValue("@NOMINATIVO", mySchedaLavoro.Cliente.Nominativo)
                cmd.Parameters.AddWithValue("@INDIRIZZO", mySchedaLavoro.Cliente.Indirizzo)
                cmd.Parameters.AddWithValue("@CITTA", mySchedaLavoro.Cliente.Citta)
                cmd.Parameters.AddWithValue("@TELEFONI", mySchedaLavoro.Cliente.Telefono)
                cmd.Parameters.AddWithValue("@CELLULARE", mySchedaLavoro.Cliente.Cellulare)
                cmd.Parameters.AddWithValue("@TARGA", mySchedaLavoro.Prodotto.Targa)
                cmd.Parameters.AddWithValue("@PRODOTTO", mySchedaLavoro.Prodotto.Prodotto)
                cmd.Parameters.AddWithValue("@MODELLO", mySchedaLavoro.Prodotto.Modello)
                cmd.Parameters.AddWithValue("@TELAIONUM", mySchedaLavoro.Prodotto.Telaio)
                cmd.Parameters.AddWithValue("@KM", mySchedaLavoro.Prodotto.KM)
                cmd.Parameters.AddWithValue("@GARANZIA", mySchedaLavoro.Prodotto.inGaranzia)
                cmd.Parameters.AddWithValue("@ESITO", mySchedaLavoro.Status)

                cmd.Parameters.AddWithValue("@RICHIESTA1", mySchedaLavoro.RichiesteCliente(0))
                cmd.Parameters.AddWithValue("@RICHIESTA2", mySchedaLavoro.RichiesteCliente(1))
                cmd.Parameters.AddWithValue("@RICHIESTA3", mySchedaLavoro.RichiesteCliente(2))
                cmd.Parameters.AddWithValue("@RICHIESTA4", mySchedaLavoro.RichiesteCliente(3))
                cmd.Parameters.AddWithValue("@RICHIESTA5", mySchedaLavoro.RichiesteCliente(4))
                cmd.Parameters.AddWithValue("@RICHIESTA6", mySchedaLavoro.RichiesteCliente(5))
                ' An empty delivery date (Nothing) is stored as NULL instead of as a default date
                ' value.
                If mySchedaLavoro.DataConsegna <> Nothing Then
                    cmd.Parameters.AddWithValue("@DATA_CONS", mySchedaLavoro.DataConsegna)
                Else
                    cmd.Parameters.AddWithValue("@DATA_CONS", DBNull.Value)
                End If
                If IsDate(mySchedaLavoro.Prodotto.DataAcq) Then
                    cmd.Parameters.AddWithValue("@DATAACQ", mySchedaLavoro.Prodotto.DataAcq)
                Else
                    cmd.Parameters.AddWithValue("@DATAACQ", DBNull.Value)
                End If

                If IsDate(mySchedaLavoro.DataFineLavoro) Then
                    cmd.Parameters.AddWithValue("@CONSEGNATOIL", mySchedaLavoro.DataFineLavoro)
                Else
                    cmd.Parameters.AddWithValue("@CONSEGNATOIL", DBNull.Value)
                End If

                ' The customer's NsRif is stored in SPECIALISTA, the column that
                ' getDatiLavorazione reads back into NsRif.
                cmd.Parameters.AddWithValue("@SPECIALISTA", mySchedaLavoro.Cliente.NsRif)
                cmd.Parameters.AddWithValue("@ANNOTAZIONI", mySchedaLavoro.Annotazioni)
                cmd.Parameters.AddWithValue("@PREVENTIVO", mySchedaLavoro.sePreventivo)
                cmd.Parameters.AddWithValue("@TOT_COSTI", mySchedaLavoro.Costi)
                cmd.Parameters.AddWithValue("@TOT_RICAVI", mySchedaLavoro.Ricavi)
                ' The different letter case in this name has no effect, because binding is by
                ' position.
                cmd.Parameters.AddWithValue("@TOT_Margine", mySchedaLavoro.Margine)
                cmd.Parameters.AddWithValue("@PERC_MARGINE", mySchedaLavoro.PercMargine)


                cmd.ExecuteNonQuery()
                ' @@Identity is read on the same open connection, so it returns the identity
                ' produced by the INSERT just executed on it.
                cmd.CommandText = "Select @@Identity"
                Return CType(cmd.ExecuteScalar, Integer)

            End Using
        Catch ex As Exception
            ' Errors are shown to the user and reported to the caller as 0, which callers must
            ' treat as "not saved".
            MsgBox(String.Format("Errore ORDINILAV : {0} in {1}", ex.Message, ex.Source))
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Rewrites every header column of the ORDINILAV row whose PRATICAID equals the sheet's Id. It
    ''' uses the same mapping as ScriviSchedaLavorazione, so the two stay in step.
    ''' </summary>
    Function aggiornaSchedaLavorazione(ByVal mySchedaLavoro As SchedaLavorazione) As Boolean
        Try
            Using conn As New OleDbConnection(Dichiarazioni.DreamConn)
                conn.Open()
                Dim cmd As New OleDbCommand
                cmd.CommandText = "UPDATE ORDINILAV SET "
                cmd.CommandText &= " ANNREG=@ANNREG, NUMPRA=@NUMPRA, ALFANUM=@ALFANUM , DTAPROT=@DTAPROT, DATA=@DATA, CODCONTO=@CODCONTO, "
                cmd.CommandText &= " NOMINATIVO=@NOMINATIVO, INDIRIZZO=@INDIRIZZO, CITTA=@CITTA, TELEFONI=@TELEFONI, CELLULARE=@CELLULARE, "
                cmd.CommandText &= " TARGA=@TARGA, PRODOTTO=@PRODOTTO, MODELLO=@MODELLO, TELAIONUM=@TELAIONUM, KM=@KM, GARANZIA=@GARANZIA, "
                cmd.CommandText &= " ESITO=@ESITO, RICHIESTA1=@RICHIESTA1, RICHIESTA2=@RICHIESTA2, RICHIESTA3=@RICHIESTA3, RICHIESTA4=@RICHIESTA4, "
                cmd.CommandText &= " RICHIESTA5=@RICHIESTA5, RICHIESTA6=@RICHIESTA6, DATA_CONS=@DATA_CONS, DATAACQ=@DATAACQ, CONSEGNATOIL=@CONSEGNATOIL, SPECIALISTA=@SPECIALISTA, ANNOTAZIONI=@ANNOTAZIONI, PREVENTIVO=@PREVENTIVO,   "
                cmd.CommandText &= " TOT_COSTI=@TOT_COSTI, " & " TOT_RICAVI=@TOT_RICAVI, TOT_MARGINE=@TOT_MARGINE, PERC_MARGINE=@PERC_MARGINE "
                ' The WHERE placeholder comes last in the text, so its parameter must be added
                ' last, after all the SET values.
                cmd.CommandText &= " WHERE PRATICAID=@PRATICAID"
                cmd.Connection = conn
                ' As on insert, ANNREG is recalculated from DataScheda on each update.
                Dim myAnnoReg As String = String.Format("{0:yyyy}", mySchedaLavoro.DataScheda)
                cmd.Parameters.AddWithValue("@ANNREG", myAnnoReg)
                cmd.Parameters.AddWithValue("@NUMPRA", mySchedaLavoro.NumPra)
                cmd.Parameters.AddWithValue("@ALFANUM", mySchedaLavoro.Alfanum)
                If IsDate(mySchedaLavoro.DataScheda) Then
                    cmd.Parameters.AddWithValue("@DTAPROT", mySchedaLavoro.DataScheda)
                    cmd.Parameters.AddWithValue("@DATA", mySchedaLavoro.DataScheda)
                Else
                    cmd.Parameters.AddWithValue("@DTAPROT", DBNull.Value)
                    cmd.Parameters.AddWithValue("@DATA", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("@CODCONTO", mySchedaLavoro.Cliente.CodConto)
                cmd.Parameters.AddWithValue("@NOMINATIVO", mySchedaLavoro.Cliente.Nominativo)
                cmd.Parameters.AddWithValue("@INDIRIZZO", mySchedaLavoro.Cliente.Indirizzo)
                cmd.Parameters.AddWithValue("@CITTA", mySchedaLavoro.Cliente.Citta)
                cmd.Parameters.AddWithValue("@TELEFONI", mySchedaLavoro.Cliente.Telefono)
                cmd.Parameters.AddWithValue("@CELLULARE", mySchedaLavoro.Cliente.Cellulare)
                cmd.Parameters.AddWithValue("@TARGA", mySchedaLavoro.Prodotto.Targa)
                cmd.Parameters.AddWithValue("@PRODOTTO", mySchedaLavoro.Prodotto.Prodotto)
                cmd.Parameters.AddWithValue("@MODELLO", mySchedaLavoro.Prodotto.Modello)
                cmd.Parameters.AddWithValue("@TELAIONUM", mySchedaLavoro.Prodotto.Telaio)
                cmd.Parameters.AddWithValue("@KM", mySchedaLavoro.Prodotto.KM)
                cmd.Parameters.AddWithValue("@GARANZIA", mySchedaLavoro.Prodotto.inGaranzia)
                cmd.Parameters.AddWithValue("@ESITO", mySchedaLavoro.Status)
                cmd.Parameters.AddWithValue("@RICHIESTA1", mySchedaLavoro.RichiesteCliente(0))
                cmd.Parameters.AddWithValue("@RICHIESTA2", mySchedaLavoro.RichiesteCliente(1))
                cmd.Parameters.AddWithValue("@RICHIESTA3", mySchedaLavoro.RichiesteCliente(2))
                cmd.Parameters.AddWithValue("@RICHIESTA4", mySchedaLavoro.RichiesteCliente(3))
                cmd.Parameters.AddWithValue("@RICHIESTA5", mySchedaLavoro.RichiesteCliente(4))
                cmd.Parameters.AddWithValue("@RICHIESTA6", mySchedaLavoro.RichiesteCliente(5))
                If mySchedaLavoro.DataConsegna <> Nothing Then
                    cmd.Parameters.AddWithValue("@DATA_CONS", mySchedaLavoro.DataConsegna)
                Else
                    cmd.Parameters.AddWithValue("@DATA_CONS", DBNull.Value)
                End If
                If IsDate(mySchedaLavoro.Prodotto.DataAcq) Then
                    cmd.Parameters.AddWithValue("@DATAACQ", mySchedaLavoro.Prodotto.DataAcq)
                Else
                    cmd.Parameters.AddWithValue("@DATAACQ", DBNull.Value)
                End If
                If IsDate(mySchedaLavoro.DataFineLavoro) Then
                    cmd.Parameters.AddWithValue("@CONSEGNATOIL", mySchedaLavoro.DataFineLavoro)
                Else
                    cmd.Parameters.AddWithValue("@CONSEGNATOIL", DBNull.Value)
                End If
                cmd.Parameters.AddWithValue("@SPECIALISTA", mySchedaLavoro.Cliente.NsRif)
                cmd.Parameters.AddWithValue("@ANNOTAZIONI", mySchedaLavoro.Annotazioni)
                cmd.Parameters.AddWithValue("@PREVENTIVO", mySchedaLavoro.sePreventivo)
                cmd.Parameters.AddWithValue("@TOT_COSTI", mySchedaLavoro.Costi)
                cmd.Parameters.AddWithValue("@TOT_RICAVI", mySchedaLavoro.Ricavi)
                cmd.Parameters.AddWithValue("@TOT_Margine", mySchedaLavoro.Margine)
                cmd.Parameters.AddWithValue("@PERC_MARGINE", mySchedaLavoro.PercMargine)
                ' The sheet's Id is the key. It must hold the PRATICAID that
                ' ScriviSchedaLavorazione returned or that was loaded earlier.
                cmd.Parameters.AddWithValue("@PRATICAID", mySchedaLavoro.Id)


                cmd.ExecuteNonQuery()
                ' True means only that no exception occurred. The affected-row count from
                ' ExecuteNonQuery is ignored, so an Id that matches no row still gives True.
                Return True

            End Using

        Catch ex As Exception
            MsgBox(String.Format("Errore ORDINILAV : {0} in {1}", ex.Message, ex.Source))
            Return False
        End Try
        End Function
    ''' <summary>
    ''' Updates only the four stored totals of one ORDINILAV row, keyed by the sheet's Id. This lets
    ''' the totals be refreshed without rewriting the rest of the header.
    ''' </summary>
    Function aggiornaTotaliSchedaLavorazione(ByVal mySchedaLavoro As SchedaLavorazione) As Boolean
        Try
            Using conn As New OleDbConnection(Dichiarazioni.DreamConn)
                conn.Open()
                Dim cmd As New OleDbCommand
                cmd.CommandText = "UPDATE ORDINILAV SET "
                cmd.CommandText &= " TOT_COSTI=@TOT_COSTI, " & " TOT_RICAVI=@TOT_RICAVI, TOT_MARGINE=@TOT_MARGINE, PERC_MARGINE=@PERC_MARGINE "
                cmd.CommandText &= " WHERE PRATICAID=@PRATICAID"
                cmd.Connection = conn
                ' The parameter order matches the SET list, with PRATICAID last to match the
                ' WHERE.
                cmd.Parameters.AddWithValue("@TOT_COSTI", mySchedaLavoro.Costi)
                cmd.Parameters.AddWithValue("@TOT_RICAVI", mySchedaLavoro.Ricavi)
                cmd.Parameters.AddWithValue("@TOT_Margine", mySchedaLavoro.Margine)
                cmd.Parameters.AddWithValue("@PERC_MARGINE", mySchedaLavoro.PercMargine)
                cmd.Parameters.AddWithValue("@PRATICAID", mySchedaLavoro.Id)
                cmd.ExecuteNonQuery()
                Return True
            End Using

        Catch ex As Exception
            MsgBox(String.Format("Errore ORDINILAV : {0} in {1}", ex.Message, ex.Source))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one line item into ORDINILAV_CODICI and returns its new ID, or 0 after showing an
    ''' error.
    ''' </summary>
    Function ScriviDettaglioLavorazione(ByVal mySchedaDettLavoro As DettaglioLavorazione) As Integer
        Try
            Using conn As New OleDbConnection(Dichiarazioni.DreamConn)
                conn.Open()
                Dim cmd As New OleDbCommand

                cmd.CommandText = "INSERT INTO ORDINILAV_CODICI " _
                    & " (PRATICAID, ANNREG, NUMPRA, CODART, DESART,  QTA, VALOREUN, SC1, SC2, SC3, VNETTO," _
                    & "UNMIS, DESAGG, COSTO, CostoOrig, Datrig) " _
                    & " VALUES " _
                    & " (@PRATICAID, @ANNREG, @NUMPRA, @CODART, @DESART,  @QTA, @VALOREUN, @SC1, @SC2, @SC3, @VNETTO," _
                    & "@UNMIS, @DESAGG, @COSTO, @COSTOORIG, @DATRIG)"

                cmd.Connection = conn
                ' IdPratica links the item to its header, so it must already hold the PRATICAID of
                ' a saved ORDINILAV row.
                cmd.Parameters.AddWithValue("@PRATICAID", mySchedaDettLavoro.IdPratica)
                cmd.Parameters.AddWithValue("@ANNREG", mySchedaDettLavoro.annreg)
                cmd.Parameters.AddWithValue("@NUMPRA", mySchedaDettLavoro.NumPra)
                cmd.Parameters.AddWithValue("@CODART", mySchedaDettLavoro.CodArt)
                cmd.Parameters.AddWithValue("@DESART", mySchedaDettLavoro.Descrizione)
                cmd.Parameters.AddWithValue("@QTA", mySchedaDettLavoro.Qta)
                cmd.Parameters.AddWithValue("@VALOREUN", mySchedaDettLavoro.PrezzoUn)
                cmd.Parameters.AddWithValue("@SC1", mySchedaDettLavoro.SC1)
                cmd.Parameters.AddWithValue("@SC2", mySchedaDettLavoro.SC2)
                cmd.Parameters.AddWithValue("@SC3", mySchedaDettLavoro.SC3)
                cmd.Parameters.AddWithValue("@VNETTO", mySchedaDettLavoro.PrezzoTot)
                cmd.Parameters.AddWithValue("@UNMIS", mySchedaDettLavoro.UM)
                cmd.Parameters.AddWithValue("@DESAGG", mySchedaDettLavoro.Annotazioni)
                cmd.Parameters.AddWithValue("@COSTO", mySchedaDettLavoro.CostoUnitario)
                ' CostoUnitario goes to COSTO and CostoTotale goes to CostoOrig, mirroring
                ' getDatiDettagliLavorazione.
                cmd.Parameters.AddWithValue("@COSTOORIG", mySchedaDettLavoro.CostoTotale)
                ' A date rejected by IsDate is stored as NULL.
                If IsDate(mySchedaDettLavoro.DataRiga) Then
                    cmd.Parameters.AddWithValue("@DATRIG", mySchedaDettLavoro.DataRiga)
                Else
                    cmd.Parameters.AddWithValue("@DATRIG", DBNull.Value)
                End If

                cmd.ExecuteNonQuery()
                cmd.CommandText = "Select @@Identity"
                ' The new item ID is read on the same connection as the insert.
                Return CType(cmd.ExecuteScalar, Integer)

            End Using
        Catch ex As Exception
            MsgBox(String.Format("Errore ORDINILAV : {0} in {1}", ex.Message, ex.Source))
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Records one line item as a MOVMAG stock movement that refers back to its job sheet, and
    ''' returns the new movement identity or 0 after showing an error.
    ''' </summary>
    Function ScriviDettaglioMovMag(ByVal mySchedaLavoro As SchedaLavorazione, ByVal mySchedaDettLavoro As DettaglioLavorazione) As Integer
        Try
            Using conn As New OleDbConnection(Dichiarazioni.DreamConn)
                conn.Open()
                Dim cmd As New OleDbCommand

                cmd.CommandText = "INSERT INTO MOVMAG " _
                    & " (DATREG, CODMOV, CODMAG, CODCF, NUMDOC, DATDOC, CODART, DESART, SEGNO, QUANTI, COSTOUN, SCONTO, SCONTO2, SCONTO3, TOTALE, " _
                    & "   RIGFAT, TIPDOC, ANNDOC, DOCRIF, RIFDOC) " _
                    & " VALUES " _
                    & " (@DATREG, @CODMOV, @CODMAG, @CODCF, @NUMDOC, @DATDOC, @CODART, @DESART, @SEGNO, @QUANTI, @COSTOUN, @SCONTO, @SCONTO2, @SCONTO3, @TOTALE, " _
                    & "   @RIGFAT, @TIPDOC, @ANNDOC, @DOCRIF, @RIFDOC) "

                cmd.Connection = conn
                ' The movement's registration date is the item date, or NULL when IsDate rejects
                ' it.
                If IsDate(mySchedaDettLavoro.DataRiga) Then
                    cmd.Parameters.AddWithValue("@DATREG", mySchedaDettLavoro.DataRiga)
                Else
                    cmd.Parameters.AddWithValue("@DATREG", DBNull.Value)
                End If
                ' CODMOV "OFF", CODMAG "01", SEGNO "2" and RIGFAT 0 are fixed for every movement
                ' written here.
                cmd.Parameters.AddWithValue("@CODMOV", "OFF")
                cmd.Parameters.AddWithValue("@CODMAG", "01")

                cmd.Parameters.AddWithValue("@CODCF", mySchedaLavoro.Cliente.CodConto)
                ' NUMDOC and DOCRIF both hold the sheet Id as text, so the sheet must be saved and
                ' have its Id before its items are posted.
                cmd.Parameters.AddWithValue("@NUMDOC", mySchedaLavoro.Id.ToString)
                If IsDate(mySchedaLavoro.DataScheda) Then
                    ' The document date is the sheet date, or NULL when IsDate rejects it.
                    cmd.Parameters.AddWithValue("@DATDOC", mySchedaLavoro.DataScheda)
                Else
                    cmd.Parameters.AddWithValue("@DATDOC", DBNull.Value)

                End If

                ' Left cuts the code to at most 18 characters and the description to at most 40. A
                ' 20-character code keeps only its first 18 characters, while shorter strings pass
                ' through unchanged.
                cmd.Parameters.AddWithValue("@CODART", Left(mySchedaDettLavoro.CodArt, 18))
                cmd.Parameters.AddWithValue("@DESART", Left(mySchedaDettLavoro.Descrizione, 40))
                cmd.Parameters.AddWithValue("@SEGNO", "2")

                cmd.Parameters.AddWithValue("@QUANTI", mySchedaDettLavoro.Qta)

                ' COSTOUN receives the item's unit price PrezzoUn, and the three discounts and the
                ' net total are copied as they are.
                cmd.Parameters.AddWithValue("@COSTOUN", mySchedaDettLavoro.PrezzoUn)
                cmd.Parameters.AddWithValue("@SCONTO", mySchedaDettLavoro.SC1)
                cmd.Parameters.AddWithValue("@SCONTO2", mySchedaDettLavoro.SC2)
                cmd.Parameters.AddWithValue("@SCONTO3", mySchedaDettLavoro.SC3)
                cmd.Parameters.AddWithValue("@TOTALE", mySchedaDettLavoro.PrezzoTot)
                cmd.Parameters.AddWithValue("@RIGFAT", 0)
                ' TIPDOC takes the module-level value tipoDOC_MOVMAG. ANNDOC takes the item's
                ' annreg.
                cmd.Parameters.AddWithValue("@TIPDOC", tipoDOC_MOVMAG)
                cmd.Parameters.AddWithValue("@ANNDOC", mySchedaDettLavoro.annreg)
                cmd.Parameters.AddWithValue("@DOCRIF", mySchedaLavoro.Id.ToString)
                ' RIFDOC comes from the sheet's RifDoc.
                cmd.Parameters.AddWithValue("@RIFDOC", mySchedaLavoro.RifDoc)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Select @@Identity"
                Return CType(cmd.ExecuteScalar, Integer)

            End Using
        Catch ex As Exception
            MsgBox(String.Format("Errore inserimento Movimenti in MOVMAG : {0} in {1}", ex.Message, ex.Source))
            Return 0
        End Try

        End Function
    ''' <summary>
    ''' Rewrites every column of one ORDINILAV_CODICI row chosen by the item's Id, including
    ''' PRATICAID. An item can therefore be moved to another order by changing IdPratica.
    ''' </summary>
    Function AggiornaDettaglioLavorazione(ByVal mySchedaDettLavoro As DettaglioLavorazione) As Boolean
        Try
            Using conn As New OleDbConnection(Dichiarazioni.DreamConn)
                conn.Open()
                Dim cmd As New OleDbCommand
                cmd.CommandText = "UPDATE ORDINILAV_CODICI SET "
                cmd.CommandText &= " PRATICAID=@PRATICAID, ANNREG=@ANNREG, NUMPRA=@NUMPRA, CODART=@CODART, "
                cmd.CommandText &= " DESART=@DESART,QTA=@QTA, VALOREUN=@VALOREUN, SC1=@SC1, SC2=@SC2, SC3=@SC3,  "
                cmd.CommandText &= " VNETTO=@VNETTO,UNMIS=@UNMIS, DESAGG=@DESAGG, COSTO=@COSTO, COSTOORIG=@COSTOORIG, DATRIG=@DATRIG "

                cmd.CommandText &= " WHERE ID=@ID"
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@PRATICAID", mySchedaDettLavoro.IdPratica)
                cmd.Parameters.AddWithValue("@ANNREG", mySchedaDettLavoro.annreg)
                cmd.Parameters.AddWithValue("@NUMPRA", mySchedaDettLavoro.NumPra)
                cmd.Parameters.AddWithValue("@CODART", mySchedaDettLavoro.CodArt)
                cmd.Parameters.AddWithValue("@DESART", mySchedaDettLavoro.Descrizione)
                cmd.Parameters.AddWithValue("@QTA", mySchedaDettLavoro.Qta)
                cmd.Parameters.AddWithValue("@VALOREUN", mySchedaDettLavoro.PrezzoUn)
                cmd.Parameters.AddWithValue("@SC1", mySchedaDettLavoro.SC1)
                cmd.Parameters.AddWithValue("@SC2", mySchedaDettLavoro.SC2)
                cmd.Parameters.AddWithValue("@SC3", mySchedaDettLavoro.SC3)
                cmd.Parameters.AddWithValue("@VNETTO", mySchedaDettLavoro.PrezzoTot)
                cmd.Parameters.AddWithValue("@UNMIS", mySchedaDettLavoro.UM)
                cmd.Parameters.AddWithValue("@DESAGG", mySchedaDettLavoro.Annotazioni)
                cmd.Parameters.AddWithValue("@COSTO", mySchedaDettLavoro.CostoUnitario)
                cmd.Parameters.AddWithValue("@COSTOORIG", mySchedaDettLavoro.CostoTotale)
                ' Uses the same date rule as on insert: a date rejected by IsDate is stored as
                ' NULL.
                If IsDate(mySchedaDettLavoro.DataRiga) Then
                    cmd.Parameters.AddWithValue("@DATRIG", mySchedaDettLavoro.DataRiga)
                Else
                    cmd.Parameters.AddWithValue("@DATRIG", DBNull.Value)
                End If

                ' ID is the last placeholder in the text, so it is the last parameter added.
                cmd.Parameters.AddWithValue("@ID", mySchedaDettLavoro.Id)

                cmd.ExecuteNonQuery()
                ' As with the header update, True is returned whenever no exception occurs,
                ' whatever the number of rows affected.
                Return True

            End Using

        Catch ex As Exception
            MsgBox(String.Format("Errore ORDINILAV_CODICI : {0} in {1}", ex.Message, ex.Source))
            Return False
        End Try
        End Function
    ''' <summary>
    ''' Writes the one row that the print report reads, and returns its identity or 0 after showing
    ''' an error. Customer details are reloaded from piacon when the sheet has an account code.
    ''' Otherwise the name, address and city typed on the sheet are used.
    ''' </summary>
    Function ScriviStampaFAT01(ByVal mySchedaLavoro As SchedaLavorazione) As Integer
        Try

            Dim mySchedaCliente As New SchedaCliente

            ' CodConto must not be Nothing, because .Length is read on it. An empty code skips the
            ' piacon lookup, which would otherwise need a matching row.
            If mySchedaLavoro.Cliente.CodConto.Length > 0 Then
                mySchedaCliente = getDatiCliente(mySchedaLavoro.Cliente.CodConto)
            Else
                mySchedaCliente.CodConto = ""
                mySchedaCliente.Nominativo = mySchedaLavoro.Cliente.Nominativo
                mySchedaCliente.Indirizzo = mySchedaLavoro.Cliente.Indirizzo
                mySchedaCliente.Citta = mySchedaLavoro.Cliente.Citta

            End If
            ' These three values always come from the sheet, even after a piacon reload. This
            ' replaces the reloaded phone and mobile numbers with the ones recorded on the sheet.
            mySchedaCliente.Telefono = mySchedaLavoro.Cliente.Telefono  'tel cliente comunicato
            mySchedaCliente.NsRif = mySchedaLavoro.Cliente.NsRif        'ns riferimento
            mySchedaCliente.Cellulare = mySchedaLavoro.Cliente.Cellulare 'tel mio (riferimento)

            ' The print table is in the database reached through AppoAccessConnectionString, the
            ' same one that stampaDocumento empties, not in DreamConn.
            Using conn As New OleDbConnection(Dichiarazioni.AppoAccessConnectionString)
                conn.Open()
                Dim cmd As New OleDbCommand

                cmd.CommandText = "INSERT INTO TABFAT01 " _
                    & " ( SCHEDANUM, DATASCHEDA, CODCONTO, NOMINATIVO, INDIRIZZO, CITTA, TELEFONI, RIFERIMENTO, TELEFONORIF, DATACONS, PRODOTTO, MODELLO, " _
                    & "TARGA, TELAIO, KM, " _
                    & " RICHIESTA1, RICHIESTA2, RICHIESTA3,RICHIESTA4, RICHIESTA5, RICHIESTA6) " _
                    & " VALUES " _
                    & " (@SCHEDANUM, @DATASCHEDA, @CODCONTO, @NOMINATIVO, @INDIRIZZO, @CITTA, @TELEFONI, @RIFERIMENTO, @TELEFONORIF, @DATACONS, @PRODOTTO, @MODELLO, " _
                    & "@TARGA, @TELAIO, @KM, " _
                    & " @RICHIESTA1, @RICHIESTA2, @RICHIESTA3, @RICHIESTA4, @RICHIESTA5, @RICHIESTA6) "

                cmd.Connection = conn
                ' The sheet number is Alfanum, a dash, and NumPra padded with zeros to six digits.
                ' For example, Alfanum "A" and NumPra 42 give "A-000042".
                cmd.Parameters.AddWithValue("@SCHEDANUM", mySchedaLavoro.Alfanum + "-" + mySchedaLavoro.NumPra.ToString("D6"))
                ' DataScheda is cast to Date with no null check here. An empty DataConsegna
                ' (Nothing) is written as NULL, as the save methods do.
                cmd.Parameters.AddWithValue("@DATASCHEDA", mySchedaLavoro.DataScheda)
                cmd.Parameters.AddWithValue("@CODCONTO", mySchedaCliente.CodConto)
                cmd.Parameters.AddWithValue("@NOMINATIVO", mySchedaCliente.Nominativo)
                cmd.Parameters.AddWithValue("@INDIRIZZO", mySchedaCliente.Indirizzo)
                cmd.Parameters.AddWithValue("@CITTA", mySchedaCliente.Citta)
                cmd.Parameters.AddWithValue("@TELEFONI", mySchedaCliente.Telefono)
                cmd.Parameters.AddWithValue("@RIFERIMENTO", mySchedaCliente.NsRif)
                cmd.Parameters.AddWithValue("@TELEFONORIF", mySchedaCliente.Cellulare)
                If mySchedaLavoro.DataConsegna <> Nothing Then
                    cmd.Parameters.AddWithValue("@DATACONS", mySchedaLavoro.DataConsegna)
                Else
                    cmd.Parameters.AddWithValue("@DATACONS", DBNull.Value)
                End If

                ' The product, model, plate, chassis and km values come from the sheet's Prodotto
                ' object. Only the customer fields can be reloaded from piacon.
                cmd.Parameters.AddWithValue("@PRODOTTO", mySchedaLavoro.Prodotto.Prodotto)
                cmd.Parameters.AddWithValue("@MODELLO", mySchedaLavoro.Prodotto.Modello)

                cmd.Parameters.AddWithValue("@TARGA", mySchedaLavoro.Prodotto.Targa)
                cmd.Parameters.AddWithValue("@TELAIO", mySchedaLavoro.Prodotto.Telaio)
                cmd.Parameters.AddWithValue("@KM", mySchedaLavoro.Prodotto.KM)


                ' Parameter order again follows the VALUES list, ending with the six request
                ' lines.
                cmd.Parameters.AddWithValue("@RICHIESTA1", mySchedaLavoro.RichiesteCliente(0))
                cmd.Parameters.AddWithValue("@RICHIESTA2", mySchedaLavoro.RichiesteCliente(1))
                cmd.Parameters.AddWithValue("@RICHIESTA3", mySchedaLavoro.RichiesteCliente(2))
                cmd.Parameters.AddWithValue("@RICHIESTA4", mySchedaLavoro.RichiesteCliente(3))
                cmd.Parameters.AddWithValue("@RICHIESTA5", mySchedaLavoro.RichiesteCliente(4))
                cmd.Parameters.AddWithValue("@RICHIESTA6", mySchedaLavoro.RichiesteCliente(5))

                cmd.ExecuteNonQuery()
                cmd.CommandText = "Select @@Identity"
                ' The returned identity is greater than zero on success, and stampaDocumento
                ' relies on that to decide whether to open the report.
                Return CType(cmd.ExecuteScalar, Integer)

            End Using
        Catch ex As Exception
            MsgBox(String.Format("Errore TABFAT01 : {0} in {1}", ex.Message, ex.Source))
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Runs a scalar query on DreamConn and returns its result as an Integer, or 0 when the result
    ''' is DBNull. The caller supplies the full SQL text, which is passed through unchanged.
    ''' </summary>
    Public Function LeggiNumerodbAccess(ByVal MyQuery As String) As Integer
        Dim cnn As New OleDbConnection(Dichiarazioni.DreamConn)

        cnn.Open()

        Dim i As Integer = 0

        Dim cmd As New OleDbCommand(MyQuery, cnn)

        ' The query is run once for the DBNull test and run again to read the value, so it is
        ' executed twice against the database.
        If Not IsDBNull(cmd.ExecuteScalar) Then
            i = cmd.ExecuteScalar
        End If
        cnn.Close()

        Return i

    End Function
End Module
