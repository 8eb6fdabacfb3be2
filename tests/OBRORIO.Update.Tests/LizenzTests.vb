Public Class LizenzTests

    ' Job 3.
    <Fact>
    Public Sub Lizenz_pruefen_fuellt_Lizenz_und_Listen_und_meldet_FEHLER_fuer_einen_unbekannten_Schluessel()
        AufFormThread(
            Sub()
                ServerDateien()
                Lizenziert("Update", "MUSTER-1001", "[Hauptprogramm]", "2.4.0")
                With Maske
                    Assert.Equal("OK", .T_LizenGeprueft.Text)
                    Assert.Equal("Musterkunde GmbH, Musterstadt", .T_LizenzName.Text)
                    Assert.Equal("JA", .T_SoftwarePflege.Text)
                    Assert.Equal("Lizenznummer wurde überprüft.", .T_Info.Text)
                    Assert.Equal(10, .ListView2.Items.Count)
                    Assert.Equal(7, .ListView1.Items.Count)
                    Assert.True(.KO_BedingungenAkzeptieren.Enabled)

                    LizenzPruefen("UNBEKANNT-0000")
                    Assert.Equal("FEHLER", .T_LizenGeprueft.Text)
                    Assert.Equal("Lizenz konnte nicht ermittelt werden.", .T_LizenzName.Text)
                    Assert.Empty(.ListView2.Items)
                    Assert.Empty(.ListView1.Items)
                    Assert.False(.KO_BedingungenAkzeptieren.Enabled)
                End With
            End Sub)
    End Sub

    ' The version chain KEINESOFTWAREPFLEGE -> ABWEICHEND_PC -> ABWEICHEND -> STANDARD: the first
    ' file the server has decides "Softwarepflege" and the update info; with none the check fails.
    <Theory>
    <InlineData("KEINESOFTWAREPFLEGE/MUSTER-1001_Versionsupdate_Info.txt", "OK", "NEIN", "")>
    <InlineData("ABWEICHEND/MUSTER-1001_{PC}_Versionsupdate_Info.txt", "OK", "JA", "Update abweichend PC")>
    <InlineData("ABWEICHEND/MUSTER-1001_Versionsupdate_Info.txt", "OK", "JA", "Update abweichend")>
    <InlineData(Nothing, "FEHLER", "", "")>
    Public Sub Die_erste_Versionsdatei_der_Kette_bestimmt_Softwarepflege_und_Updateinfo(Versionsdatei As String, Geprueft As String, Softwarepflege As String, UpdateInfo As String)
        AufFormThread(
            Sub()
                Dim Server As String = ServerDateien()
                If Versionsdatei Is Nothing Then
                    File.Delete(Path.Combine(Server, "OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/Versionsupdate_Info.txt"))
                Else
                    ServerDatei("OBRORIO_VERSIONEN/" & Versionsdatei.Replace("{PC}", Environment.MachineName), "[Hauptprogramm]", "3.0.0")
                End If
                Lizenziert("Update", "MUSTER-1001", "[Hauptprogramm]", "2.4.0")
                With Maske
                    Assert.Equal(Geprueft, .T_LizenGeprueft.Text)
                    Assert.Equal(Softwarepflege, .T_SoftwarePflege.Text)
                    Assert.Equal(UpdateInfo, .T_UpdateInfo.Text)
                    If Versionsdatei IsNot Nothing Then Assert.Equal("3.0.0", .ListView2.Items(0).SubItems(3).Text)
                End With
            End Sub)
    End Sub

    ' Job 4: the SQL Server line shows [SQLServerVersion] only where [SQLServerRuntime] is "JA".
    <Fact>
    Public Sub Lizenzinfo_zeigt_die_Werte_aus_Lizenzinfo_txt()
        AufFormThread(
            Sub()
                ServerDateien()
                Lizenziert("Update", "MUSTER-1001")
                With Maske
                    .OP_Art04.Checked = True
                    Assert.True(.T_Lizenzinfo03.Visible)
                    Assert.False(.ListView2.Visible)
                    Assert.Equal({"Lizenz:", "Lizenziert auf:", "Softwarepflege:", "", "Lizenzen:", "Kassa:", "Lizenzen Mobil:", "", "SQL Server Runtime:", ""}, .T_Lizenzinfo02.Lines)
                    Assert.Equal({"MUSTER-1001", "Musterkunde GmbH, Musterstadt", "JA", "", "5", "1", "2", "", "Microsoft SQLServer 2014 Standard 64Bit"}, .T_Lizenzinfo03.Lines)

                    LizenzPruefen("MUSTER-2002")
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
                Lizenziert("Update", "MUSTER-1001", "[Hauptprogramm]", "2.4.0")
                With Maske
                    Assert.True(.OP_Art02.Checked)
                    .KO_BedingungenLesen.Checked = True
                    Assert.StartsWith("Allgemeine Bedingungen für den kostenlosen Download", .T_Allgemeine_Bedingungen.Text)
                    Assert.True(.T_Allgemeine_Bedingungen.Visible)
                    Assert.False(.ListView2.Visible)
                    Assert.Equal(.ListView2.Bounds, .T_Allgemeine_Bedingungen.Bounds)
                    .KO_BedingungenLesen.Checked = False
                    Assert.False(.T_Allgemeine_Bedingungen.Visible)
                    Assert.True(.ListView2.Visible)

                    Assert.False(.B_UpdateStarten.Enabled)
                    .KO_BedingungenAkzeptieren.Checked = True
                    Assert.True(.B_UpdateStarten.Enabled)
                    .OP_Art04.Checked = True
                    Assert.False(.B_UpdateStarten.Enabled)
                    .OP_Art01.Checked = True
                    Assert.True(.B_UpdateStarten.Enabled)
                End With
            End Sub)
    End Sub
End Class
