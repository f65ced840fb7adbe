Public Class frmStampa

    Public nomeReport As String
    Public descrizioneReport As String

    ''' <summary>
    ''' Loads the report file into a report document and shows it; the report reads the print table
    ''' stampaDocumento has just filled.
    ''' </summary>
    Private Sub frmStampa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = descrizioneReport
        Dim report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        report.Load(nomeReport)
        CrystalReportViewer1.ReportSource = report
    End Sub

End Class
