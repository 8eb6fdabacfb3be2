Imports System.Text.RegularExpressions

''' <summary>
''' Each step clicks B_DateiEintragen and then compares Database.ini line by line, so a value is
''' checked by its place after its key.
''' </summary>
Public Class DatabaseIniTests

    ' Job 13: empty fields are listed and nothing is written; after OK the values after the keys are
    ' replaced, the password scrambled, and the other lines left as they were; a missing Database.ini
    ' is reported after the confirmation.
    <Fact>
    Public Sub Zugriff_wird_in_Database_ini_eingetragen()
        AufFormThread(
            Sub()
                ServerDateien()
                Starten()
                Dim Ordner As String = Modus("Update")
                Dim DatabaseIni As String = Ordner & "\Database.ini"
                ' Keys and values alternate line by line, and [Sonstiges] with its value sits
                ' outside the keys being written, so it shows that unknown lines survive
                ' unchanged.
                Dim Vorher As String() = {"[ServerHaupt]", "ALT\SQL", "[ServerDatenbank]", "alt", "[AnmeldenameReplikation]", "repl",
                                          "[Anmeldename01]", "benutzer", "[KennwortReplikation]", "QwErTy", "[Kennwort01]", "AbCdEx", "[Sonstiges]", "bleibt"}
                File.WriteAllLines(DatabaseIni, Vorher)
                ' From here on, every message box is answered OK and its text collected, so the
                ' list grows with each later click.
                Dim Meldungen As List(Of String) = MeldungenBeantworten(DialogResult.OK)
                With Maske
                    .OP_Art05.Checked = True
                    ' The entry button is visible only after OP_Art05 is chosen, so this guards
                    ' that the clicks below reach it.
                    Assert.True(.B_DateiEintragen.Visible)
                    .T_Servername.Text = "NEU\SQL2014"

                    .B_DateiEintragen.PerformClick()
                    ' The password field is still empty, so the click must leave every line as it
                    ' was and raise exactly one message, which puts a carriage return after
                    ' "Kennwort".
                    Assert.Equal(Vorher, File.ReadAllLines(DatabaseIni))
                    Assert.Matches("^Kennwort\r\s*wurde nicht eingetragen!$", Meldungen.Single())

                    ' The button toggles: the first press clears PasswordChar to the null char and
                    ' relabels the button, and the second restores the asterisk.
                    .B_PasswortZeigenTrueFalse.PerformClick()
                    Assert.Equal(vbNullChar, .T_Kennwort.PasswordChar)
                    Assert.Equal("Passwort nicht sichtbar", .B_PasswortZeigenTrueFalse.Text)
                    .B_PasswortZeigenTrueFalse.PerformClick()
                    Assert.Equal("*"c, .T_Kennwort.PasswordChar)

                    .T_Kennwort.Text = "Geheim1"
                    .B_DateiEintragen.PerformClick()
                End With
                Dim Nachher As String() = File.ReadAllLines(DatabaseIni)
                ' The keys with 01 lose that suffix and take the form's fixed values, so
                ' "benutzer" becomes "sa", while the replication lines keep theirs.
                Assert.Equal({"[ServerHaupt]", "NEU\SQL2014", "[ServerDatenbank]", "obrorio", "[AnmeldenameReplikation]", "repl",
                              "[Anmeldename]", "sa", "[KennwortReplikation]", "QwErTy", "[Kennwort]"}, Nachher.Take(11))
                ' Each of the seven characters of Geheim1 comes after five letters or digits, so
                ' the written value is 7 × 6 = 42 characters long, ending in the plain 1.
                Assert.Matches("^[A-Za-z0-9]{5}G[A-Za-z0-9]{5}e[A-Za-z0-9]{5}h[A-Za-z0-9]{5}e[A-Za-z0-9]{5}i[A-Za-z0-9]{5}m[A-Za-z0-9]{5}1$", Nachher(11))
                Assert.Equal({"[Sonstiges]", "bleibt"}, Nachher.Skip(12))

                File.Delete(DatabaseIni)
                Maske.B_DateiEintragen.PerformClick()
                ' Four texts have been collected since the answering began, and the last, at index
                ' 3, must name the missing file.
                Assert.Equal(4, Meldungen.Count)
                Assert.Contains("Database.ini", Meldungen(3))
            End Sub)
    End Sub
End Class
