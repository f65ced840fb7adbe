Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Lavorazioni.FrmVistaLavorazioni
        End Sub

    End Class

End Namespace
