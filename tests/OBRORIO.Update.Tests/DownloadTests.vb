Imports System.IO.Compression

Public Class DownloadTests

    ''' <summary>
    ''' Sets each row's check to whether its index is among Zeilen, so rows the program checked
    ''' itself are cleared; with no indexes given, every row ends unchecked.
    ''' </summary>
    Private Shared Sub NurAnkreuzen(Liste As ListView, ParamArray Zeilen As Integer())
        For Each Zeile As ListViewItem In Liste.Items
            Zeile.Checked = Zeilen.Contains(Zeile.Index)
        Next
    End Sub

    ' Job 7: a zip is unpacked into the update path, an exe copied there, one row after the other.
    <Fact>
    Public Sub Update_laedt_die_angekreuzten_Komponenten_und_installiert_sie()
        AufFormThread(
            Sub()
                ServerDateien()
                Dim Ordner As String = HinterDerLizenzpruefung("Update", "[Hauptprogramm]", "2.4.0")
                With Maske
                    ' Only rows 0 and 7 are checked, so row 1 must still read "Update" afterwards,
                    ' which shows that unchecked rows are passed over.
                    NurAnkreuzen(.ListView2, 0, 7)
                    .KO_BedingungenAkzeptieren.Checked = True
                    .B_UpdateStarten.PerformClick()
                    ' The run is driven by Timer1 and reports back through the window thread, so
                    ' messages are pumped until the last checked row reads OK and the timer has
                    ' stopped.
                    Warten(Function() .ListView2.Items(7).Text = "OK" AndAlso Not .Timer1.Enabled)
                    For Each Zeile As Integer In {0, 7}
                        Assert.Equal("OK", .ListView2.Items(Zeile).Text)
                        Assert.Equal("installiert", .ListView2.Items(Zeile).SubItems(4).Text)
                        ' Column 2 holds the installed version (it stays 2.4.0 when installing
                        ' fails), so once installed it must equal the offered version in column 3.
                        Assert.Equal(.ListView2.Items(Zeile).SubItems(3).Text, .ListView2.Items(Zeile).SubItems(2).Text)
                    Next
                    Assert.Equal("Update", .ListView2.Items(1).Text)
                End With
                ' The unpacked file lies inside the folder, hence Path.Combine, while the copied
                ' exe is named with the program's backslash join, which under Mono is a file
                ' beside the folder.
                Assert.StartsWith("Sample OBRORIO.ade 2.5.0", File.ReadAllText(Path.Combine(Ordner, "OBRORIO.ade")))
                Assert.StartsWith("Sample OBRORIO.ONLV.exe 1.0.3", File.ReadAllText(Ordner & "\OBRORIO.ONLV.exe"))
            End Sub)
    End Sub

    ' Job 7: an archive that can't be unpacked whole leaves its row "FEHLER" and its version as it was;
    ' a download that fails ends the run, its row "FEHLER".
    <Fact>
    Public Sub Update_meldet_was_nicht_installiert_wurde()
        AufFormThread(
            Sub()
                Dim Releases As String = Path.Combine(ServerDateien(), "OBRORIO_SW_UPDATE_Releases")
                ' An entry named like a file that is already in the update path, written below,
                ' keeps the archive from being unpacked whole.
                Using Archiv As ZipArchive = ZipFile.Open(Path.Combine(Releases, "OBRORIO_Hauptprogramm", "2.5.0", "OBRORIO.zip"), ZipArchiveMode.Update)
                    Archiv.CreateEntry("Liesmich.txt")
                End Using
                ' With this archive gone, the server answers its download with 404, and that ends
                ' the run.
                File.Delete(Path.Combine(Releases, "OBRORIO_Auftragsplanung", "2.5.0", "OBRORIO_Terminplanung01.zip"))
                Dim Ordner As String = HinterDerLizenzpruefung("Update", "[Hauptprogramm]", "2.4.0", "[Auftragsplanung]", "2.4.0")
                File.WriteAllText(Path.Combine(Ordner, "Liesmich.txt"), "alt")
                With Maske
                    NurAnkreuzen(.ListView2, 0, 1)
                    .KO_BedingungenAkzeptieren.Checked = True
                    .B_UpdateStarten.PerformClick()
                    ' No row reaches OK here, so the only thing to wait for is the timer stopping.
                    Warten(Function() Not .Timer1.Enabled)
                    For Each Zeile As Integer In {0, 1}
                        Assert.Equal("FEHLER", .ListView2.Items(Zeile).Text)
                        Assert.Equal("2.4.0", .ListView2.Items(Zeile).SubItems(2).Text)
                    Next
                End With
            End Sub)
    End Sub

    ' Job 7: a component whose file is open is not updated; the programs to close are listed.
    <Fact>
    Public Sub Update_wird_verweigert_solange_eine_Komponente_offen_ist()
        AufFormThread(
            Sub()
                ServerDateien()
                Dim Ordner As String = HinterDerLizenzpruefung("Update", "[Hauptprogramm]", "2.4.0", "[Datanorm]", "1.3.0")
                With Maske
                    .KO_BedingungenAkzeptieren.Checked = True
                    ' FileShare.None holds both .ade files open exclusively for the length of the
                    ' click, so the program finds them in use; they are closed again before the
                    ' checks.
                    Using Offen1 As New FileStream(Ordner & "\OBRORIO.ade", FileMode.Create, FileAccess.ReadWrite, FileShare.None),
                          Offen2 As New FileStream(Ordner & "\OBRORIODatanorm.ade", FileMode.Create, FileAccess.ReadWrite, FileShare.None)
                        .B_UpdateStarten.PerformClick()
                    End Using
                    ' Each open component takes one line, in row order, and the text ends with a
                    ' line break, which gives the empty last line.
                    Assert.Equal({"Hauptprogramm", "Datanorm", ""}, .T_InfoProgrammOffen02.Lines)
                    Assert.Equal({"beenden", "beenden", ""}, .T_InfoProgrammOffen03.Lines)
                    Assert.True(.T_InfoProgrammOffen.Visible)
                    ' The list is hidden behind the info box, the start button and timer stay off,
                    ' and row 0 keeps "Update", so nothing was installed.
                    Assert.False(.ListView2.Visible)
                    Assert.False(.B_UpdateStarten.Enabled)
                    Assert.False(.Timer1.Enabled)
                    Assert.Equal("Update", .ListView2.Items(0).Text)
                End With
            End Sub)
    End Sub

    ' Job 8.
    <Fact>
    Public Sub Installationsdateien_landen_als_Schritte_im_Downloadpfad()
        AufFormThread(
            Sub()
                ServerDateien()
                Dim Ordner As String = HinterDerLizenzpruefung("Installation")
                With Maske
                    ' In installation mode, with no main program in the path, OP_Art01 is the view
                    ' that gets chosen.
                    Assert.True(.OP_Art01.Checked)
                    ' ListView1 is the installation list, and only rows 0 and 5 are checked.
                    NurAnkreuzen(.ListView1, 0, 5)
                    .KO_BedingungenAkzeptieren.Checked = True
                    .B_UpdateStarten.PerformClick()
                    Warten(Function() .ListView1.Items(5).Text = "OK" AndAlso Not .Timer1.Enabled)
                    Assert.Equal("OK", .ListView1.Items(0).Text)
                    Assert.Equal("Download", .ListView1.Items(1).Text)
                End With
                ' Each file is saved as "Schritt N" plus its name, with N the row index plus one:
                ' row 0 gives Schritt 1 and row 5 gives Schritt 6.
                Assert.StartsWith("Sample OBRORIO_Setup.exe 2.5.0", File.ReadAllText(Ordner & "\Schritt 1 OBRORIO_Setup.exe"))
                Assert.StartsWith("Sample AccessRuntime2007ServicePack3.exe 2007", File.ReadAllText(Ordner & "\Schritt 6 AccessRuntime2007ServicePack3.exe"))
                ' Row 1 was left unchecked, so there must be no Schritt 2 file.
                Assert.False(File.Exists(Ordner & "\Schritt 2 OBRORIO.SaveAsSetup.msi"))
            End Sub)
    End Sub

    ' Job 10: "Ordner" starts Explorer with the download or the update path; here a stand-in of
    ' the test's own on PATH writes down what it was given.
    <Fact>
    Public Sub Ordner_oeffnet_den_gewaehlten_Pfad()
        Dim Explorer As String = NeuerOrdner()
        Dim Aufruf As String = Path.Combine(Explorer, "aufruf.txt")
        ' The script appends all of its arguments as one line to aufruf.txt, so each click adds
        ' exactly one line.
        File.WriteAllText(Path.Combine(Explorer, "explorer"), "#!/bin/sh" & vbLf & "echo ""$*"" >> """ & Aufruf & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(Explorer, "explorer") & """").WaitForExit()
        Dim Suchpfad As String = Environment.GetEnvironmentVariable("PATH")
        ' Prepending the folder puts this script ahead of anything else named explorer, and the
        ' Finally below restores PATH even when the test fails.
        Environment.SetEnvironmentVariable("PATH", Explorer & ":" & Suchpfad)
        Try
            AufFormThread(
                Sub()
                    ServerDateien()
                    Starten()
                    With Maske
                        .T_ZielPfad.Text = "/downloads"
                        .T_ZielPfad02.Text = "/update"
                        .OP_Art01.Checked = True
                        .B_Ordner.PerformClick()
                        ' The first call is awaited before the mode is switched, so that the two
                        ' lines come in click order.
                        Warten(Function() File.Exists(Aufruf), 20)
                        .OP_Art02.Checked = True
                        .B_Ordner.PerformClick()
                        Warten(Function() File.ReadAllLines(Aufruf).Length = 2, 20)
                    End With
                End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", Suchpfad)
        End Try
        ' This is checked after the window thread is done: the download path first, then the
        ' update path.
        Assert.Equal({"/downloads", "/update"}, File.ReadAllLines(Aufruf))
    End Sub
End Class
