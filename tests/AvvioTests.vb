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

    ''' <summary>
    ''' The program's module is read afresh, in a domain of its own, on a machine whose dates put the
    ''' month first.
    ''' </summary>
    <Fact>
    Sub DataDiSistemaConIMesiPrima()
        Dim dominio = AppDomain.CreateDomain("en-US", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            dominio.DoCallBack(AddressOf LeggiDataDiSistema)
            Assert.Equal(CObj(Today), dominio.GetData("dataSys"))
        Finally
            AppDomain.Unload(dominio)
        End Try
    End Sub

    Private Shared Sub LeggiDataDiSistema()
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            AppDomain.CurrentDomain.SetData("dataSys", DataDiSistema())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ' Mono may run the module's initializer as it compiles the method that reads it, so the read has
    ' a method of its own.
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Function DataDiSistema() As Date
        Return Dichiarazioni.dataSys
    End Function

End Class
