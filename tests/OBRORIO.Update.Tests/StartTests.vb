Imports System.Threading

Public Class StartTests

    ' Job 1. Inside the test host Command() holds the host's own arguments, so a start with no
    ' argument is only had from the built program itself, as a user starts it.
    <Fact>
    Public Sub Start_ohne_Argument_oeffnet_das_Fenster_und_prueft_die_Programmversion()
        Dim Programm As String = GetType(Global.OBRORIO.Update.Hauptmaske).Assembly.Location
        ServerDateien()
        Dim Ordner As String = NeuerOrdner()
        Dim Info As New ProcessStartInfo("mono", """" & Programm & """") With {.WorkingDirectory = Ordner, .UseShellExecute = False}
        Info.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & ServerPort
        Using Programmlauf As Process = Process.Start(Info)
            Try
                Dim Versionsdatei As String = Path.Combine(Ordner, "C:\Windows\Temp\ObroRioUpdateProgrammVersion.txt")
                Dim Ende As Date = Date.Now.AddSeconds(60)
                Do Until File.Exists(Versionsdatei) OrElse Programmlauf.HasExited OrElse Date.Now > Ende
                    Thread.Sleep(100)
                Loop
                Thread.Sleep(2000)
                Assert.False(Programmlauf.HasExited, "das Fenster ist nicht offen geblieben")
                Assert.Contains("[UpdateProgrammVersion]", File.ReadAllText(Versionsdatei))
            Finally
                If Not Programmlauf.HasExited Then Programmlauf.Kill()
            End Try
        End Using
    End Sub

    ' Job 2, and the window built with its resources. The test host's arguments are the licence key,
    ' which the start checks by itself.
    <Fact>
    Public Sub Start_mit_Lizenzschluessel_prueft_die_Lizenz_im_Programmordner()
        AufFormThread(
            Sub()
                ServerDateien()
                Starten()
                With Maske
                    Assert.Contains("DOWNLOAD CENTER", .T_StartInfo.Text)
                    Assert.NotNull(.PIC_Bild01.Image)
                    Assert.NotNull(.Icon)
                    Assert.Equal("Update", .T_Start.Text)
                    Assert.Equal(Path.GetDirectoryName(GetType(Global.OBRORIO.Update.Hauptmaske).Assembly.Location), .T_ZielPfad02.Text)
                    Assert.Equal(Command(), .T_Lizenznummer.Text)
                    Assert.False(.T_Lizenznummer.Enabled)
                    Assert.False(.B_ZielOrdner.Enabled)
                    Assert.Equal("NEIN", .T_ProgrammDownloadUpdaten.Text)
                    ' The stand-in refuses every licence (README).
                    Assert.Equal("FEHLER", .T_LizenGeprueft.Text)
                    Assert.Equal("Lizenz konnte nicht ermittelt werden.", .T_LizenzName.Text)
                    Assert.Equal("Lizenznummer wird überprüft.", .T_Info.Text)
                    Assert.Empty(.ListView2.Items)
                End With
            End Sub)
    End Sub

    ' Job 14.
    <Fact>
    Public Sub Neuere_Version_des_Download_Centers_wird_nach_den_Bedingungen_heruntergeladen()
        AufFormThread(
            Sub()
                ServerDateien("9.9.9")
                ServerDatei("OBRORIO_Update/9.9.9/OBRORIO.Update.exe", "neues Download Center")
                ServerDatei("OBRORIO_Update/9.9.9/OBRORIO.Update.Update.exe", "Update-Helfer")
                Starten()
                With Maske
                    Assert.Equal("neue Version 9.9.9 Download Center wurde gefunden", .T_Info.Text)
                    Assert.Equal("JA", .T_ProgrammDownloadUpdaten.Text)
                    Assert.False(.B_UpdateStarten.Enabled)
                    .KO_BedingungenLesen.Checked = True
                    Assert.Equal(.T_StartInfo.Bounds, .T_Allgemeine_Bedingungen.Bounds)
                    .KO_BedingungenLesen.Checked = False
                    .KO_BedingungenAkzeptieren.Checked = True
                    Assert.True(.B_UpdateStarten.Enabled)
                    ' The helper is started by its Windows path, which Mono can't do (README): the
                    ' downloads come before that.
                    Assert.IsType(Of ComponentModel.Win32Exception)(Record.Exception(Sub() .B_UpdateStarten.PerformClick()))
                End With
                Assert.Equal("neues Download Center", File.ReadAllText("C:\Windows\Temp\OBRORIO.Update.TEMP.exe").Trim())
                Assert.Equal("Update-Helfer", File.ReadAllText("C:\Windows\Temp\OBRORIO.Update.Update.exe").Trim())
            End Sub)
    End Sub

    ' Job 14 after a start in installation mode, where no view is chosen: the start's version check
    ' (as Hauptmaske_Load calls it there) leaves the state in which accepting the terms frees the button.
    <Fact>
    Public Sub Ohne_gewaehlte_Ansicht_gibt_das_Akzeptieren_den_Download_frei()
        AufFormThread(
            Sub()
                ServerDateien("9.9.9")
                With Maske
                    .T_Lizenznummer.Text = "Lizenzschlüssel hier eingeben"
                    UpdateProgrammVersonPruefen()
                    Assert.True(.KO_BedingungenAkzeptieren.Enabled)
                    .KO_BedingungenAkzeptieren.Checked = True
                    Assert.True(.B_UpdateStarten.Enabled)
                End With
            End Sub)
    End Sub
End Class
