Public Class AvvioTests

    ''' <summary>
    ''' Starts the program as its own process, waits for its message box, answers it with Enter and
    ''' returns the message, as mono traces it, once the program has ended.
    ''' </summary>
    Private Shared Function Avvia(titolo As String, argomenti As String) As String
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lavorazioni.exe")
        Dim info As New ProcessStartInfo("mono", "--trace=M:System.Windows.Forms.MessageBox:Show """ & exe & """ " & argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using programma = Process.Start(info)
            Dim traccia = programma.StandardOutput.ReadToEndAsync()
            Dim finestra = ""
            For i = 1 To 300
                Dim cerca As New ProcessStartInfo("xdotool", "search --name ""^" & titolo & "$""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                finestra = Process.Start(cerca).StandardOutput.ReadToEnd().Trim()
                If finestra <> "" OrElse programma.HasExited Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.NotEqual("", finestra)
            Process.Start("xdotool", "key --window " & finestra.Split(CChar(vbLf))(0) & " Return").WaitForExit()
            Assert.True(programma.WaitForExit(30000), "the program did not end")
            Return traccia.Result
        End Using
    End Function

    <Fact>
    Sub SenzaArgomentiSpiegaComeAvviareETermina()
        Assert.Contains("Errore argumenti di avvio: Inserire i parametri come segui:", Avvia("Lavorazioni", ""))
    End Sub

    <Fact>
    Sub DatabaseInesistenteTermina()
        Assert.Contains("Il file /nessuna/cartella/dream.mdb non è raggiungibile", Avvia("Attenzione!", "/nessuna/cartella/dream.mdb 01"))
    End Sub

End Class
