''' <summary>
''' Checks the licence step and the version chain against the local download server, which answers
''' 404 for every licence file, with each test run on the shared window thread that AufFormThread
''' provides. Each test first lays the server folder anew with ServerDateien. It then either opens
''' the window behind a passed check through HinterDerLizenzpruefung, or opens it with Starten and
''' picks a mode folder with Modus before calling VersionsInfo itself. A refused key must undo what
''' Freigeben set up, the licence view must show the values of Lizenzinfo.txt, and accepting the
''' terms must enable the start button in a list view but not in the licence view.
''' </summary>
Public Class LizenzTests

    ' Job 3. The server stand-in refuses every licence (README): a key is refused even where a
    ' Lizenzinfo.txt from an earlier check lies in the path, and an empty field gets its hint back.
    <Fact>
    Public Sub Lizenz_pruefen_verweigert_einen_unbekannten_Schluessel_und_leert_die_Listen()
        AufFormThread(
            Sub()
                ServerDateien()
                HinterDerLizenzpruefung("Installation")
                With Maske
                    ' These counts come from the server's sample files, read in through Freigeben.
                    Assert.Equal(10, .ListView2.Items.Count)
                    Assert.Equal(7, .ListView1.Items.Count)

                    ' A refused check empties both lists and disables the terms boxes again,
                    ' undoing what Freigeben set.
                    LizenzPruefen("UNBEKANNT-0000")
                    Assert.Equal("FEHLER", .T_LizenGeprueft.Text)
                    Assert.Equal("Lizenz konnte nicht ermittelt werden.", .T_LizenzName.Text)
                    Assert.Empty(.ListView2.Items)
                    Assert.Empty(.ListView1.Items)
                    Assert.False(.KO_BedingungenLesen.Enabled)
                    Assert.False(.KO_BedingungenAkzeptieren.Enabled)
                    Assert.True(.T_StartInfo.Visible)

                    ' An empty key puts the placeholder text back into the field and still ends in
                    ' FEHLER.
                    LizenzPruefen("")
                    Assert.Equal("Lizenzschlüssel hier eingeben", .T_Lizenznummer.Text)
                    Assert.Equal("FEHLER", .T_LizenGeprueft.Text)
                End With
            End Sub)
    End Sub

    ' The version chain's four links: VersionsInfo fetches the file of the link named in
    ' T_DateiDownloadArt into the path as Versionsupdate_Info.txt and marks that link's field; a
    ' missing file gives "FEHLER".
    <Fact>
    Public Sub Jede_Stufe_der_Versionskette_holt_ihre_eigene_Datei()
        AufFormThread(
            Sub()
                ServerDateien()
                Starten()
                Dim Ordner As String = Modus("Update")
                With Maske
                    .T_Lizenznummer.Text = "TEST-0001"
                    ' Each tuple holds the link's name, its file under OBRORIO_VERSIONEN and the
                    ' field that marks it; with key TEST-0001 and computer X, the second file is
                    ' ABWEICHEND/TEST-0001_X_Versionsupdate_Info.txt.
                    Dim Stufen = {("KEINESOFTWAREPFLEGE", "KEINESOFTWAREPFLEGE/TEST-0001_Versionsupdate_Info.txt", .T_DateiDownloadOK_01),
                                  ("ABWEICHEND_PC", "ABWEICHEND/TEST-0001_" & .T_Computer.Text & "_Versionsupdate_Info.txt", .T_DateiDownloadOK_02),
                                  ("ABWEICHEND", "ABWEICHEND/TEST-0001_Versionsupdate_Info.txt", .T_DateiDownloadOK_03),
                                  ("STANDARD", "Versionsupdate_Info.txt", .T_DateiDownloadOK_04)}
                    For Each Stufe In Stufen
                        ' Each file carries its own link's name as the [Hauptprogramm] value, and
                        ' the files of earlier links stay on the server, so the value read back
                        ' shows that only the named link was fetched.
                        ServerDatei("OBRORIO_VERSIONEN/" & Stufe.Item2, "[Hauptprogramm]", Stufe.Item1)
                        .T_DateiDownloadArt.Text = Stufe.Item1
                        Assert.Equal("OK", VersionsInfo())
                        Assert.Equal("OK", Stufe.Item3.Text)
                        ' Whatever its name on the server, the fetched file is saved in the path
                        ' as Versionsupdate_Info.txt.
                        Assert.Equal(Stufe.Item1, IniAuslesen(Ordner & "\Versionsupdate_Info.txt", "[Hauptprogramm]"))
                    Next

                    ' No ABWEICHEND file exists for key TEST-0002, so the fetch gets a 404 and
                    ' both the result and that link's field read FEHLER.
                    .T_Lizenznummer.Text = "TEST-0002"
                    .T_DateiDownloadArt.Text = "ABWEICHEND"
                    Assert.Equal("FEHLER", VersionsInfo())
                    Assert.Equal("FEHLER", .T_DateiDownloadOK_03.Text)
                End With
            End Sub)
    End Sub

    ' Job 4: the SQL Server line shows [SQLServerVersion] only where [SQLServerRuntime] is "JA".
    <Fact>
    Public Sub Lizenzinfo_zeigt_die_Werte_aus_Lizenzinfo_txt()
        AufFormThread(
            Sub()
                ServerDateien()
                Dim Ordner As String = HinterDerLizenzpruefung("Update")
                With Maske
                    ' OP_Art04 is the licence view, which shows the info boxes in place of the
                    ' list.
                    .OP_Art04.Checked = True
                    Assert.True(.T_Lizenzinfo03.Visible)
                    Assert.False(.ListView2.Visible)
                    ' Labels and values line up row by row with blank separator lines; with
                    ' [SQLServerRuntime] set to JA, the last value is the version text rather than
                    ' JA.
                    Assert.Equal({"Lizenz:", "Lizenziert auf:", "Softwarepflege:", "", "Lizenzen:", "Kassa:", "Lizenzen Mobil:", "", "SQL Server Runtime:", ""}, .T_Lizenzinfo02.Lines)
                    Assert.Equal({"TEST-0001", "Testkunde", "JA", "", "5", "1", "2", "", "Microsoft SQLServer 2014 Standard 64Bit"}, .T_Lizenzinfo03.Lines)

                    ' This rewrites Lizenzinfo.txt with NEIN, and the view has to be chosen again
                    ' because Freigeben clears the option buttons.
                    Freigeben(Ordner, LizenzinfoZeilen("NEIN"))
                    .OP_Art04.Checked = True
                    Assert.Equal("NEIN", .T_Lizenzinfo03.Lines.Last())
                End With
            End Sub)
    End Sub

    ' Jobs 5 and 6.
    <Fact>
    Public Sub Bedingungen_lesen_und_akzeptieren()
        AufFormThread(
            Sub()
                ServerDateien()
                HinterDerLizenzpruefung("Update", "[Hauptprogramm]", "2.4.0")
                With Maske
                    ' With main program 2.4.0 installed, the update view OP_Art02 is the one
                    ' chosen.
                    Assert.True(.OP_Art02.Checked)
                    .KO_BedingungenLesen.Checked = True
                    Assert.StartsWith("Allgemeine Bedingungen für den kostenlosen Download", .T_Allgemeine_Bedingungen.Text)
                    Assert.True(.T_Allgemeine_Bedingungen.Visible)
                    Assert.False(.ListView2.Visible)
                    ' The terms text takes exactly the list's place on the form.
                    Assert.Equal(.ListView2.Bounds, .T_Allgemeine_Bedingungen.Bounds)
                    .KO_BedingungenLesen.Checked = False
                    Assert.False(.T_Allgemeine_Bedingungen.Visible)
                    Assert.True(.ListView2.Visible)

                    Assert.False(.B_UpdateStarten.Enabled)
                    .KO_BedingungenAkzeptieren.Checked = True
                    Assert.True(.B_UpdateStarten.Enabled)
                    ' The start button depends on the view as well as on the accepted box: it goes
                    ' off in the licence view and comes back on in OP_Art01.
                    .OP_Art04.Checked = True
                    Assert.False(.B_UpdateStarten.Enabled)
                    .OP_Art01.Checked = True
                    Assert.True(.B_UpdateStarten.Enabled)
                End With
            End Sub)
    End Sub
End Class
