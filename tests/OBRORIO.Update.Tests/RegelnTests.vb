' The rules the lists rest on (bas_ListView, bas_IniAuslesen).
Public Class RegelnTests

    Private Shared Function Spalte(Liste As ListView, Nummer As Integer) As String()
        Return Liste.Items.Cast(Of ListViewItem).Select(Function(Zeile) Zeile.SubItems(Nummer).Text).ToArray()
    End Function

    ' Update mode: installed against offered versions, row by row; a component that is not offered is
    ' "nicht möglich" alone, and the view follows the main program, not the last row. A main program
    ' that is not installed makes the whole list "nicht möglich" and chooses the installation view.
    <Fact>
    Public Sub Updatemodus_vergleicht_installierte_mit_angebotenen_Versionen()
        AufFormThread(
            Sub()
                ServerDateien()
                ServerDatei("OBRORIO_VERSIONEN/Versionsupdate_Info.txt", "[Hauptprogramm]", "2.5.0", "[Auftragsplanung]", "2.5.0", "[Seriendruck]", "1.2.0")
                Dim Ordner As String = HinterDerLizenzpruefung("Update", "[Hauptprogramm]", "2.4.0", "[Auftragsplanung]", "2.5.0", "[Datanorm]", "1.3.0", "[Seriendruck]", "1.2.0")
                File.Copy(GetType(Hauptmaske).Assembly.Location, Ordner & "\OBRORIO_TAPI.exe")
                Freigeben(Ordner, LizenzinfoZeilen("JA"))
                With Maske
                    Assert.Equal({"Update", "OK", "nicht möglich", "OK", "OK", "OK", "OK", "OK", "OK", "nicht möglich"}, Spalte(.ListView2, 0))
                    Assert.Equal({True, False, False}, .ListView2.Items.Cast(Of ListViewItem).Take(3).Select(Function(Zeile) Zeile.Checked))
                    Assert.True(.OP_Art02.Checked)

                    File.Delete(Ordner & "\Versionsupdate_Info_Computer.txt")
                    Freigeben(Ordner, LizenzinfoZeilen("JA"))
                    Assert.Equal("nicht installiert", .ListView2.Items(0).SubItems(4).Text)
                    Assert.All(Spalte(.ListView2, 0), Sub(Status) Assert.Equal("nicht möglich", Status))
                    Assert.True(.OP_Art01.Checked)
                End With
            End Sub)
    End Sub

    ' Installation mode: the main program's .ade in the download path alone decides every row.
    <Fact>
    Public Sub Installationsmodus_richtet_alle_Zeilen_nach_dem_Hauptprogramm()
        AufFormThread(
            Sub()
                ServerDateien()
                Dim Ordner As String = HinterDerLizenzpruefung("Installation")
                With Maske
                    Assert.All(Spalte(.ListView2, 0), Sub(Status) Assert.Equal("nicht möglich", Status))
                    Assert.False(.ListView2.CheckBoxes)
                    Assert.Equal(0, .ColumnHeader3.Width)
                    Assert.True(.OP_Art01.Checked)

                    File.WriteAllText(Ordner & "\OBRORIO.ade", "")
                    Freigeben(Ordner, LizenzinfoZeilen("JA"))
                    Assert.All(Spalte(.ListView2, 0), Sub(Status) Assert.Equal("Update", Status))
                    Assert.Equal("ProgrammInstalliert", .ListView2.Items(0).SubItems(2).Text)
                    Assert.Equal("nicht installiert", .ListView2.Items(1).SubItems(4).Text)
                    Assert.True(.ListView2.CheckBoxes)
                    Assert.True(.OP_Art02.Checked)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub IniAuslesen_nimmt_die_Zeile_nach_dem_letzten_Treffer()
        Dim Datei As String = Path.Combine(NeuerOrdner(), "Lizenzinfo.txt")
        File.WriteAllLines(Datei, {"[Lizenz]", "erste", "[Lizenzen]", "5", "[Lizenz]", "zweite"})
        Assert.Equal("zweite", IniAuslesen(Datei, "[Lizenz]"))
        Assert.Equal("", IniAuslesen(Datei, "[Kassa]"))
        Assert.Equal("", IniAuslesen(Datei & ".fehlt", "[Lizenz]"))
    End Sub
End Class
