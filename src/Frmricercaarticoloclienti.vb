''' <summary>
''' Lets the user search articles and pick one, handing the choice back through the shared
''' mySharedArticolo object. Whoever opens the form sets sqlCondizione before it loads, and Load
''' runs the query with that filter. Both toolbar buttons swap the filter for a description search
''' and reload the grid. Confirming copies the current row into mySharedArticolo, while Chiudi
''' blanks it, and then the form closes so the caller can read the result.
''' </summary>
Public Class Frmricercaarticoloclienti
    ''' <summary>
    ''' The text after WHERE in the query, inserted exactly as written, so it must be valid SQL.
    ''' </summary>
    Public sqlCondizione As String = ""
    Private Sub Frmricercaarticoloclienti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Key events go to the form first, so Enter picks an article even when the grid has focus.
        Me.KeyPreview = True
        EstraiDati()

    End Sub
    Private Sub EstraiDati()
        Dim sql As String
        sql = "Select codart, desart, unmis, prezzo1, UltimoCosto from Articoli where " & sqlCondizione & " Order By Codart"
        Dim tbArticoli As DataTable = LeggiTabellaAccess(mystriconn, sql)
        Grid1.DataSource = tbArticoli
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Quotes are doubled so the text stays one literal: typing L'olio gives desart like
        ' '%L''olio%'.
        sqlCondizione = " desart like '%" & txtcommessa.Text.Replace("'", "''") & "%' "
        EstraiDati()
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        ' A blank code and zero prices tell the caller that nothing was chosen.
        mySharedArticolo.Codart = ""
        mySharedArticolo.Codean = ""
        mySharedArticolo.Descrizione = ""
        mySharedArticolo.Prezzo = 0
        mySharedArticolo.UM = ""
        mySharedArticolo.UltimoCosto = 0
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' With no rows there is no CurrentRow to read, so nothing happens and the form stays open.
        If Grid1.RowCount > 0 Then
            mySharedArticolo.Codart = Grid1.CurrentRow.Cells("CodArt").Value
            mySharedArticolo.Descrizione = Grid1.CurrentRow.Cells("DesArt").Value
            mySharedArticolo.Prezzo = Grid1.CurrentRow.Cells("Prezzo").Value
            mySharedArticolo.UM = Grid1.CurrentRow.Cells("UM").Value
            mySharedArticolo.UltimoCosto = Grid1.CurrentRow.Cells("Costo").Value
            Me.Close()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        sqlCondizione = " desart like '%" & txtcommessa.Text.Replace("'", "''") & "%' "
        EstraiDati()
    End Sub

    Private Sub Frmricercaarticoloclienti_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Grid1.RowCount > 0 Then
                mySharedArticolo.Codart = Grid1.CurrentRow.Cells("CodArt").Value
                mySharedArticolo.Descrizione = Grid1.CurrentRow.Cells("DesArt").Value
                mySharedArticolo.Prezzo = Grid1.CurrentRow.Cells("Prezzo").Value
                mySharedArticolo.UM = Grid1.CurrentRow.Cells("UM").Value
                mySharedArticolo.UltimoCosto = Grid1.CurrentRow.Cells("Costo").Value
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Grid1_DoubleClick(sender As Object, e As EventArgs) Handles Grid1.DoubleClick
        If Grid1.RowCount > 0 Then
            mySharedArticolo.Codart = Grid1.CurrentRow.Cells("CodArt").Value
            mySharedArticolo.Descrizione = Grid1.CurrentRow.Cells("DesArt").Value
            mySharedArticolo.Prezzo = Grid1.CurrentRow.Cells("Prezzo").Value
            mySharedArticolo.UM = Grid1.CurrentRow.Cells("UM").Value
            mySharedArticolo.UltimoCosto = Grid1.CurrentRow.Cells("Costo").Value
            Me.Close()
        End If
    End Sub
End Class
