' Stand-in for Crystal Reports, the report engine and its Windows Forms viewer: a renderer, not
' rebuilt here. It has only the members frmStampa calls; the viewer shows which report file it was
' given and renders nothing.
Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument

        Friend NomeFile As String

        Public Sub Load(filename As String)
            NomeFile = filename
        End Sub

    End Class

End Namespace

Namespace Global.CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.Label

        Private documento As Object

        Public Property ReportSource As Object
            Get
                Return documento
            End Get
            Set(value As Object)
                documento = value
                Text = "Report: " & CType(value, CrystalReports.Engine.ReportDocument).NomeFile
            End Set
        End Property

    End Class

End Namespace
