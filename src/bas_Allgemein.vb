Imports System.Text

''' <summary>
''' The routines that work with the form reach Hauptmaske through With blocks, and the module fields
''' below keep their values between calls.
''' </summary>
Module bas_Allgemein
    ''' <summary>
    ''' StatusUpdate sets this to the first existing target folder. That folder's Lizenzinfo.txt
    ''' supplies the licence name.
    ''' </summary>
    Dim PfadDatenbank As String

    ''' <summary>
    ''' LizenzinfoEinlesen, AllgemeineBedingungen and STARTInfo share this text buffer. Each one
    ''' clears it before building its text, so its content matters only within a single call.
    ''' </summary>
    Dim TextString As String
    ''' <summary>
    ''' LizenzinfoEinlesen chooses this folder, using the same fallback order that StatusUpdate uses
    ''' for PfadDatenbank.
    ''' </summary>
    Dim Pfad As String


    Public Sub TEST()

    End Sub


    ''' <summary>
    ''' Builds a short token from a fresh GUID. The 16 GUID bytes become 24 Base64 characters, and
    ''' only letters and digits are kept, so '+', '/' and the '=' padding are dropped.
    ''' </summary>
    Private Function GetRandomString() As String
        Dim s As StringBuilder = New StringBuilder()

        Dim g As Guid = Guid.NewGuid()

        Dim guidString As String = Convert.ToBase64String(g.ToByteArray())

        For Each c As Char In guidString
            If Char.IsLetterOrDigit(c) Then
                s.Append(c)
                ' Stops once five characters are kept. If fewer letters and digits occur in the
                ' Base64 text, the shorter string is returned.
                If s.Length = 5 Then
                    Exit For
                End If
            End If
        Next

        Return s.ToString()
    End Function
    ''' <summary>
    ''' Interleaves the password with random padding by putting a GetRandomString token before each
    ''' character. For "ab" the result is five random characters, "a", five more random characters
    ''' and "b", twelve in all, with each original character at every sixth position when every
    ''' token is five long. An empty input returns an empty string. The parameter is untyped, so it
    ''' arrives as Object and Len and Mid coerce it.
    ''' </summary>
    Public Function KennwortVerschluesslen(KennwortString)
        Dim Bearb1 As String
        Dim KennwortBL As String = ""

        Dim x As Integer


        ' Mid is 1-based, so x runs from 1 up to the length.
        For x = 1 To Len(KennwortString)
            Bearb1 = Mid(KennwortString, x, 1)

            Bearb1 = GetRandomString() + Bearb1

            KennwortBL += Bearb1

        Next

        Return KennwortBL

    End Function

    'DATENBANK ZUGFIFF EINTRAGEN
    Public Sub DatabaseIniSchreiben()

        ' The file name is combined with T_ZielPfad02 below, so the ini file must already exist in
        ' that folder.
        Dim DatenbankDatei As String = "Database.ini"

        ' These four flags are Strings holding "False" or "True", and VB converts them to Boolean
        ' in the If tests below. A flag set on a section header line marks the next line as the
        ' value to overwrite.
        Dim Benutzername As String = False
        Dim Kennwort As String = False
        Dim Server As String = False
        Dim Datenbank As String = False

        ' Collects the names of empty input fields, one per line, so a single message lists every
        ' missing entry.
        Dim Fehler As String = ""


        'Benutzereingaben überprüfen
        Try
            With Hauptmaske

                ' The Then branch is empty, so a field name is appended only when its textbox is
                ' empty.
                If .T_Servername.Text <> "" Then Else Fehler += "Servername" & vbCr
                If .T_Anmeldename.Text <> "" Then Else Fehler += "Anmeldename" & vbCr
                If .T_Kennwort.Text <> "" Then Else Fehler += "Kennwort" & vbCr
                If .T_Datenbank.Text <> "" Then Else Fehler += "Datenbank" & vbCr

                If Fehler <> "" Then
                    MsgBox(Fehler & vbCr & vbCr & "wurde nicht eingetragen!")
                    Exit Sub
                End If

                ' Continues only on OK. Cancel or closing the box leaves the file untouched.
                If MsgBox(.T_ZielPfad02.Text & "\" & DatenbankDatei & vbCr & vbCr & "Datenbank zugriff eintragen.", vbOKCancel, "Systemmeldung") = MsgBoxResult.Ok Then Else Exit Sub

                ' ReadAllLines throws if the file or folder is missing. The Catch below then shows
                ' that message and nothing is written.
                Dim sb() As String = System.IO.File.ReadAllLines(.T_ZielPfad02.Text & "\" & DatenbankDatei)

                ' In each pass the replacement runs before header detection, so a flag set on a
                ' header line takes effect on the following line. For example, the lines
                ' "[ServerHaupt]", "old" become "[ServerHaupt]", T_Servername.Text. A header on
                ' the last line sets a flag that no later line uses.
                For x As Integer = 0 To sb.Length - 1

                    If Benutzername Then
                        sb(x) = .T_Anmeldename.Text
                        Benutzername = False
                    End If

                    If Kennwort Then
                        ' The password is stored in the padded form produced by
                        ' KennwortVerschluesslen, not as typed.
                        sb(x) = KennwortVerschluesslen(.T_Kennwort.Text)
                        Kennwort = False
                    End If

                    If Server Then
                        sb(x) = .T_Servername.Text
                        Server = False
                    End If

                    If Datenbank Then
                        sb(x) = .T_Datenbank.Text
                        Datenbank = False
                    End If

                    'Benutzername
                    If Left(sb(x), 16) <> "[AnmeldenameRepl" Then

                        ' Any line starting with "[Anmeldename", except the "[AnmeldenameRepl..."
                        ' variants, is rewritten to the exact "[Anmeldename]" header before its
                        ' value line is replaced.
                        If Left(sb(x), 12) = "[Anmeldename" Then
                            sb(x) = "[Anmeldename]"
                            Benutzername = True
                        End If

                    End If

                    'Kennwort
                    If Left(sb(x), 13) <> "[KennwortRepl" Then

                        ' The password header follows the same pattern. "[KennwortRepl..." lines
                        ' are skipped and other "[Kennwort..." lines are normalised to
                        ' "[Kennwort]".
                        If Left(sb(x), 9) = "[Kennwort" Then
                            sb(x) = "[Kennwort]"
                            Kennwort = True
                        End If

                    End If

                    'Server
                    If sb(x) = "[ServerHaupt]" Then Server = True

                    'Datenbank
                    If sb(x) = "[ServerDatenbank]" Then Datenbank = True

                Next

                ' All lines are written back in one call, so an exception before this point leaves
                ' the file as it was.
                System.IO.File.WriteAllLines(.T_ZielPfad02.Text & "\" & DatenbankDatei, sb)

            End With

        Catch ex As Exception
            ' Any exception from reading or writing ends here as a message box only.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills two side-by-side text boxes: T_Lizenzinfo02 gets the labels and T_Lizenzinfo03 gets
    ''' the matching values from Lizenzinfo.txt.
    ''' </summary>
    Public Sub LizenzinfoEinlesen()

        With Hauptmaske

            ' Picks the folder in this order: T_ZielPfad02 if it exists, otherwise T_ZielPfad,
            ' which is created when absent. After this block Pfad names an existing folder, unless
            ' CreateDirectory throws, for example on an empty path.
            If System.IO.Directory.Exists(.T_ZielPfad02.Text) Then
                Pfad = .T_ZielPfad02.Text
            Else

                If System.IO.Directory.Exists(.T_ZielPfad.Text) Then
                    Pfad = .T_ZielPfad.Text
                Else
                    System.IO.Directory.CreateDirectory(.T_ZielPfad.Text)
                    Pfad = .T_ZielPfad.Text

                End If
            End If


            ' The label block and the value block put their blank lines at the same positions, so
            ' each label lines up with its value row. Adding a key means adding a line to both
            ' blocks.
            TextString = ""
            TextString += "Lizenz:"
            TextString += vbNewLine

            TextString += "Lizenziert auf:"
            TextString += vbNewLine

            TextString += "Softwarepflege:"
            TextString += vbNewLine

            TextString += vbNewLine
            TextString += "Lizenzen:"
            TextString += vbNewLine

            TextString += "Kassa:"
            TextString += vbNewLine

            TextString += "Lizenzen Mobil:"
            TextString += vbNewLine

            TextString += vbNewLine
            TextString += "SQL Server Runtime:"
            TextString += vbNewLine

            .T_Lizenzinfo02.Text = TextString

            TextString = ""
            ' Each value comes from IniAuslesen on the same file, with the section header as the
            ' key.
            TextString += IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Lizenz]")
            TextString += vbNewLine

            TextString += IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Lizenziert]")
            TextString += vbNewLine

            TextString += IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Softwarepflege]")
            TextString += vbNewLine

            TextString += vbNewLine
            TextString += IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Lizenzen]")
            TextString += vbNewLine

            TextString += IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Kassa]")
            TextString += vbNewLine

            TextString += IniAuslesen(Pfad & "\Lizenzinfo.txt", "[LizenzenAPP]")
            TextString += vbNewLine

            TextString += vbNewLine

            ' The runtime row shows the [SQLServerVersion] value when [SQLServerRuntime] is
            ' exactly "JA", and the literal "NEIN" otherwise.
            If IniAuslesen(Pfad & "\Lizenzinfo.txt", "[SQLServerRuntime]") = "JA" Then TextString += IniAuslesen(Pfad & "\Lizenzinfo.txt", "[SQLServerVersion]") Else TextString += "NEIN"

            .T_Lizenzinfo03.Text = TextString
        End With

    End Sub

    ''' <summary>
    ''' Sets the visibility of the form's panels from whichever OP_Art option is checked. The blocks
    ''' are independent Ifs, so if several options were checked, the settings of the later block
    ''' win.
    ''' </summary>
    Public Sub Art()
        With Hauptmaske
            ' This String holds "False" or "True" and is converted to Boolean where it is assigned
            ' to Visible below. Only the OP_Art05 block sets it to True.
            Dim T_TitelAus As String = False

            ' Clears the terms checkbox and hides the info labels each time the view changes.
            .KO_BedingungenLesen.Checked = False

            .T_InfoProgrammOffen.Visible = False
            .T_InfoProgrammOffen02.Visible = False
            .T_InfoProgrammOffen03.Visible = False

            .LL_ObroRioBeschreibung.Visible = False
            .LL_SQLServerBeschreibung.Visible = False


            ' Option 1 shows ListView1 together with the T_ZielPfad path controls.
            If .OP_Art01.Checked Then
                .ListView1.Visible = True
                .ListView2.Visible = False
                .T_Lizenzinfo.Visible = False
                .T_Lizenzinfo02.Visible = False
                .T_Lizenzinfo03.Visible = False

                .BE_ZielPfad.Visible = True
                .T_ZielPfad.Visible = True
                .BE_ZielPfad02.Visible = False
                .T_ZielPfad02.Visible = False
                .B_ZielOrdner.Visible = True
                .B_Ordner.Visible = True

                ' Start is enabled only when the terms are accepted.
                If .KO_BedingungenAkzeptieren.Checked = True Then .B_UpdateStarten.Enabled = True Else .B_UpdateStarten.Enabled = False

            End If

            ' Option 2 mirrors option 1, using ListView2 and the T_ZielPfad02 controls.
            If .OP_Art02.Checked Then
                .ListView2.Visible = True
                .ListView1.Visible = False
                .T_Lizenzinfo.Visible = False
                .T_Lizenzinfo02.Visible = False
                .T_Lizenzinfo03.Visible = False

                .BE_ZielPfad.Visible = False
                .T_ZielPfad.Visible = False
                .BE_ZielPfad02.Visible = True
                .T_ZielPfad02.Visible = True
                .B_ZielOrdner.Visible = True
                .B_Ordner.Visible = True

                If .KO_BedingungenAkzeptieren.Checked = True Then .B_UpdateStarten.Enabled = True Else .B_UpdateStarten.Enabled = False
            End If

            ' Options 3 to 5 hide the lists and path controls and disable Start. Option 3 shows
            ' the two description links, and option 4 shows the licence text boxes filled by
            ' LizenzinfoEinlesen.
            If .OP_Art03.Checked Then
                .ListView2.Visible = False
                .ListView1.Visible = False
                .T_Lizenzinfo.Visible = False
                .T_Lizenzinfo02.Visible = False
                .T_Lizenzinfo03.Visible = False

                .BE_ZielPfad.Visible = False
                .T_ZielPfad.Visible = False
                .BE_ZielPfad02.Visible = False
                .T_ZielPfad02.Visible = False
                .B_ZielOrdner.Visible = False
                .B_Ordner.Visible = False
                .B_UpdateStarten.Enabled = False

                .LL_ObroRioBeschreibung.Visible = True
                .LL_SQLServerBeschreibung.Visible = True

            End If

            If .OP_Art04.Checked Then
                .ListView2.Visible = False
                .ListView1.Visible = False
                .T_Lizenzinfo.Visible = True
                .T_Lizenzinfo02.Visible = True
                .T_Lizenzinfo03.Visible = True

                .BE_ZielPfad.Visible = False
                .T_ZielPfad.Visible = False
                .BE_ZielPfad02.Visible = False
                .T_ZielPfad02.Visible = False
                .B_ZielOrdner.Visible = False
                .B_Ordner.Visible = False
                .B_UpdateStarten.Enabled = False

            End If

            ' Option 5 is the database-access view. It only raises T_TitelAus, which turns on the
            ' labels and input fields below.
            If .OP_Art05.Checked Then
                .ListView2.Visible = False
                .ListView1.Visible = False
                .T_Lizenzinfo.Visible = False
                .T_Lizenzinfo02.Visible = False
                .T_Lizenzinfo03.Visible = False
                .BE_ZielPfad.Visible = False
                .T_ZielPfad.Visible = False
                .BE_ZielPfad02.Visible = False
                .T_ZielPfad02.Visible = False
                .B_ZielOrdner.Visible = False
                .B_Ordner.Visible = False
                .B_UpdateStarten.Enabled = False

                T_TitelAus = True

            End If

            ' This runs after the option blocks, so in this download mode Start follows the
            ' acceptance checkbox whichever option is checked.
            If .T_DateiDownloadArt.Text = "UpdateProgrammVersionPruefen" Then .B_UpdateStarten.Enabled = .KO_BedingungenAkzeptieren.Checked

            ' The labels and database input fields are shown or hidden together, so with any
            ' option other than 5 they are hidden.
            .BE_Beschriftung01.Visible = T_TitelAus
            .BE_Beschriftung02.Visible = T_TitelAus
            .BE_Beschriftung03.Visible = T_TitelAus
            .BE_Beschriftung04.Visible = T_TitelAus
            .BE_Beschriftung04.Visible = T_TitelAus
            .BE_Beschriftung05.Visible = T_TitelAus
            .BE_Beschriftung06.Visible = T_TitelAus
            .BE_Beschriftung07.Visible = T_TitelAus
            .BE_Beschriftung08.Visible = T_TitelAus
            .BE_Beschriftung09.Visible = T_TitelAus

            .T_Servername.Visible = T_TitelAus
            .T_Anmeldename.Visible = T_TitelAus
            .T_Kennwort.Visible = T_TitelAus
            .T_Datenbank.Visible = T_TitelAus
            .B_DateiEintragen.Visible = T_TitelAus
            .B_PasswortZeigenTrueFalse.Visible = T_TitelAus

        End With
    End Sub

    ''' <summary>
    ''' Dispatches the Start action according to T_DateiDownloadArt. Any other text does nothing.
    ''' </summary>
    Public Sub DownloadProgrammeStarten()
        With Hauptmaske

            If .T_DateiDownloadArt.Text = "UpdateProgrammVersionPruefen" Then
                Call bas_UpDownload.DownloadProgrammUpdateStarten()
            Else
                If .T_DateiDownloadArt.Text = "Download_Install_Update" Then
                    Call bas_UpDownload.Download_Install_Update()
                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Refreshes the licence state. LizenzPruefen runs first, then the view is reset to a failure
    ''' state and raised to OK only when the download flags allow it. Art is called last to apply
    ''' visibility.
    ''' </summary>
    Public Sub StatusUpdate()

        Call bas_UpDownload.LizenzPruefen()


        With Hauptmaske

            .T_InfoProgrammOffen.Visible = False
            .T_InfoProgrammOffen02.Visible = False
            .T_InfoProgrammOffen03.Visible = False

            'Pfad zu Lizenzinfo
            If System.IO.Directory.Exists(.T_ZielPfad02.Text) Then
                ' Uses the same folder fallback as LizenzinfoEinlesen. The result feeds the
                ' Lizenzinfo.txt lookup below.
                PfadDatenbank = .T_ZielPfad02.Text
            Else

                If System.IO.Directory.Exists(.T_ZielPfad.Text) Then
                    PfadDatenbank = .T_ZielPfad.Text
                Else
                    System.IO.Directory.CreateDirectory(.T_ZielPfad.Text)
                    PfadDatenbank = .T_ZielPfad.Text

                End If
            End If

            ' Starts from the failure state: the name is not determined, the check shows "FEHLER",
            ' and Start and both terms checkboxes are disabled. Any path that skips the checks
            ' below leaves this state in place.
            .T_LizenzName.Text = "Lizenz konnte nicht ermittelt werden."
            .T_LizenGeprueft.Text = "FEHLER"
            .T_SoftwarePflege.Text = ""
            .B_UpdateStarten.Enabled = False
            .KO_BedingungenLesen.Enabled = False
            .KO_BedingungenAkzeptieren.Enabled = False
            .T_UpdateInfo.Text = ""

            ' Forces option 2, so the closing Art call shows ListView2 and the T_ZielPfad02
            ' controls.
            .OP_Art02.Checked = True

            'ListView leeren
            Call bas_ListView.ListboxLoeschen()
            ' Both lists are cleared here and refilled only when the licence is valid.
            Call bas_ListViewInstall.ListboxLoeschenInstall()


            ' The licence counts as checked only when T_DateiDownloadOK is "OK" and at least one
            ' of the four numbered flags is "OK".
            If .T_DateiDownloadOK.Text = "OK" Then

                If .T_DateiDownloadOK_01.Text = "OK" Or .T_DateiDownloadOK_02.Text = "OK" Or .T_DateiDownloadOK_03.Text = "OK" Or .T_DateiDownloadOK_04.Text = "OK" Then

                    .T_LizenGeprueft.Text = "OK"

                    ' Flag 01 means no software maintenance. Otherwise maintenance is "JA". Flag
                    ' 03 is tested after flag 02, so when both are OK the update info reads
                    ' "Update abweichend". Flag 04 alone gives "JA" with empty update info.
                    If .T_DateiDownloadOK_01.Text = "OK" Then
                        .T_SoftwarePflege.Text = "NEIN"
                    Else
                        If .T_DateiDownloadOK_02.Text = "OK" Then .T_UpdateInfo.Text = "Update abweichend PC"
                        If .T_DateiDownloadOK_03.Text = "OK" Then .T_UpdateInfo.Text = "Update abweichend"
                        .T_SoftwarePflege.Text = "JA"
                    End If

                    ' An empty [Lizenziert] value is treated as failure, even when the download
                    ' flags are valid.
                    .T_LizenzName.Text = IniAuslesen(PfadDatenbank & "\Lizenzinfo.txt", "[Lizenziert]")

                    If .T_LizenzName.Text <> "" Then

                        'ListView befüllen
                        Call bas_ListView.ListboxEinlesen()
                        Call bas_ListViewInstall.ListboxEinlesenInstall()

                        .T_Info.Text = "Lizenznummer wurde überprüft."
                        .KO_BedingungenLesen.Enabled = True
                        .KO_BedingungenAkzeptieren.Enabled = True
                        .T_StartInfo.Visible = False
                        .PIC_Bild01.Visible = False

                        ' Start is enabled only if the terms were already accepted.
                        If .KO_BedingungenAkzeptieren.Checked = True Then .B_UpdateStarten.Enabled = True
                    Else
                        'Lizenz konnte nicht ermittelt werden.
                        .T_LizenzName.Text = "Lizenz konnte nicht ermittelt werden."
                        .T_StartInfo.Visible = True
                        .PIC_Bild01.Visible = True
                        .B_UpdateStarten.Enabled = False
                    End If
                End If
            End If

        End With


        'Anzeige aller möglichen Varianten
        Call Art()
    End Sub

    ''' <summary>
    ''' Toggles the terms text. When KO_BedingungenLesen is checked, the text is built into
    ''' T_Allgemeine_Bedingungen and laid over the current content. When it is unchecked, the box is
    ''' hidden and Art restores the option view.
    ''' </summary>
    Public Sub AllgemeineBedingungen()

        TextString = ""
        With Hauptmaske

            If .KO_BedingungenLesen.Checked Then

                TextString += "Allgemeine Bedingungen für den kostenlosen Download von Software auf Portalen von"
                TextString += vbNewLine
                TextString += "Beispielfirma GmbH"
                TextString += vbNewLine
                TextString += vbNewLine


                TextString += "1. Anwendungsbereich, Gegenstand"
                TextString += vbNewLine
                TextString += vbNewLine
                TextString += "Diese   Allgemeinen   Bedingungen  für  den  kostenlosen   Download   von  Software  auf   Portalen  von"
                TextString += vbNewLine
                TextString += "Beispielfirma   (Bedingungen)   gelten   für   den  kostenlosen     Download   von   Software     auf    allen"
                TextString += vbNewLine
                TextString += "Portalen von  Beispielfirma.   Die  von  Beispielfirma zum   Herunterladen bereitgehaltenen   Download-"
                TextString += vbNewLine
                TextString += "produkte inclusive Updates, Upgrades, Patches etc. (Software) wurden sorgfältig ausgewählt, eingestellt"
                TextString += vbNewLine
                TextString += "und  –  soweit  sie  von  Dritten (Lizenzgebern) stammen – unverändert  übernommen. Eine  Verpflichtung"
                TextString += vbNewLine
                TextString += "von  Beispielfirma zum Angebot kostenloser  Software oder zur kostenlosen  Bereitstellung von Updates"
                TextString += vbNewLine
                TextString += "oder   Upgrades   etc. wird  hierdurch  nicht  begründet.  Jedes  Angebot   von Software zum kostenlosen"
                TextString += vbNewLine
                TextString += "Download     kann   von  Beispielfirma   jederzeit    ohne   Angabe   von   Gründen    eingestellt   werden."
                TextString += vbNewLine
                TextString += vbNewLine


                TextString += "2. Umfang der Nutzung"
                TextString += vbNewLine
                TextString += "Mit  dem  Download  der Software erhält der  jeweils Herunterladende (Nutzer) das  nicht ausschließliche"
                TextString += vbNewLine
                TextString += "Recht,  die  Software  in  unveränderter  Form  auf  der  eigenen  Systemeinheit  zu  nutzen. Soweit nicht "
                TextString += vbNewLine
                TextString += "zwingende Rechtsvorschriften  entgegenstehen, ist es dem Nutzer untersagt, die Software zu verändern,"
                TextString += vbNewLine
                TextString += "zu ergänzen, zurück zu entwickeln, zu übersetzen, in anderer Weise zu überarbeiten oder Programmteile"
                TextString += vbNewLine
                TextString += "herauszulösen. Soweit  die  Software  von  Lizenzgebern  stammt,  verpflichtet  sich  der  Nutzer mit dem"
                TextString += vbNewLine
                TextString += "Download  der  Software, die  einschlägigen Bedingungen des  Lizenzgebers vollumfänglich einzuhalten."
                TextString += vbNewLine
                TextString += "Soweit  die  Vervielfältigung  der  Software  gestattet  ist,  hat  der  Nutzer  alphanumerische  Kennungen,"
                TextString += vbNewLine
                TextString += "Metadaten, Marken und Urheberrechts-vermerke etc. unverändert mit zu vervielfältigen."
                TextString += vbNewLine
                TextString += vbNewLine


                TextString += "3. Nutzungsberechtigung"
                TextString += vbNewLine
                TextString += "Alle  Rechte  an  der  Software,  insbesondere  alle  Urheber-,  Patent- und  Markenrechte, verbleiben bei"
                TextString += vbNewLine
                TextString += "Beispielfirma   bzw.   den   jeweiligen   Lizenzgebern.  Diese   Rechte  werden   weder   durch   noch   im"
                TextString += vbNewLine
                TextString += "Zusammenhang mit dem Download der Software auf den Nutzer übertragen. Eine Verwertung ist nur mit"
                TextString += vbNewLine
                TextString += "Zustimmung  von   Beispielfirma  bzw. des jeweiligen  Inhabers  der  Rechte  an  der  Software  zulässig."
                TextString += vbNewLine
                TextString += "Rechtsverletzungen  werden zivilrechtlich und strafrechtlich verfolgt. Der Nutzer darf die Software Dritten"
                TextString += vbNewLine
                TextString += "nur  zur   Verfügung  stellen  oder  sonst   zugänglich  machen,  wenn  sich  der   Dritte  ausdrücklich   zur"
                TextString += vbNewLine
                TextString += "Einhaltung dieser Bedingungen verpflichtet hat. Gleiches gilt für die Übertragung des Rechts zur Nutzung"
                TextString += vbNewLine
                TextString += "der Software auf Dritte. Das Recht des Nutzers zur Nutzung der Software erlischt automatisch, wenn und"
                TextString += vbNewLine
                TextString += "sobald der Nutzer gegen diese Bedingungen verstößt."
                TextString += vbNewLine
                TextString += vbNewLine


                TextString += "4. Mängel der Software"
                TextString += vbNewLine
                TextString += "Soweit  nicht  beim  Download  der  Software  von  Beispielfirma  ausdrücklich anders beschrieben, stellt"
                TextString += vbNewLine
                TextString += "Beispielfirma  die Software  unentgeltlich   und  ausschließlich  in  dem  zum  Download   bereitgestellten"
                TextString += vbNewLine
                TextString += "Zustand  und  ohne eine  ausdrückliche  oder  indirekte  Zusicherung    von   bestimmten   Eigenschaften "
                TextString += vbNewLine
                TextString += "(z.B.  eine  bestimmte  Spezifikation   etc.) zur  Verfügung.   Soweit  nicht  zwingende  Rechtsvorschriften"
                TextString += vbNewLine
                TextString += "entgegenstehen,  übernimmt   Beispielfirma  keinerlei  Haftung  für  Mängel  jeder Art,  es  sei  denn,  der"
                TextString += vbNewLine
                TextString += "Mangel wurde von Beispielfirma vorsätzlich oder grob fahrlässig verursacht oder arglistig verschwiegen."
                TextString += vbNewLine
                TextString += "Beispielfirma  haftet   insbesondere   nicht   für   Übermittlungsfehler  und  /  oder  Störungen  des Daten-"
                TextString += vbNewLine
                TextString += "austausches  während  des  Downloads,  z.B.   Leitungsausfall,   Verbindungsunterbrechungen,  Server-"
                TextString += vbNewLine
                TextString += "ausfälle, Datenkorruption oder ähnliches."
                TextString += vbNewLine
                TextString += vbNewLine

                TextString += "5. Haftung"
                TextString += vbNewLine
                TextString += "Der Download der Software durch den Nutzer erfolgt vollumfänglich auf eigene Gefahr des Nutzers."

                .T_Allgemeine_Bedingungen.Text = TextString

                ' The text box takes the bounds of T_StartInfo in the update-check mode and those
                ' of ListView2 otherwise, so it covers whichever control is the main area.
                If .T_DateiDownloadArt.Text = "UpdateProgrammVersionPruefen" Then
                    .T_Allgemeine_Bedingungen.Top = .T_StartInfo.Top
                    .T_Allgemeine_Bedingungen.Left = .T_StartInfo.Left
                    .T_Allgemeine_Bedingungen.Width = .T_StartInfo.Width
                    .T_Allgemeine_Bedingungen.Height = .T_StartInfo.Height
                Else
                    .T_Allgemeine_Bedingungen.Top = .ListView2.Top
                    .T_Allgemeine_Bedingungen.Left = .ListView2.Left
                    .T_Allgemeine_Bedingungen.Width = .ListView2.Width
                    .T_Allgemeine_Bedingungen.Height = .ListView2.Height
                End If


                If .T_DateiDownloadArt.Text = "UpdateProgrammVersionPruefen" Then
                    .T_StartInfo.Visible = False
                    .PIC_Bild01.Visible = False

                End If


                ' Everything else in the main area is hidden, so only the terms text stays
                ' visible.
                .ListView1.Visible = False
                .ListView2.Visible = False
                .T_Lizenzinfo.Visible = False
                .T_Lizenzinfo02.Visible = False
                .T_Lizenzinfo03.Visible = False
                .T_Allgemeine_Bedingungen.Visible = True

                .BE_Beschriftung01.Visible = False
                .BE_Beschriftung02.Visible = False
                .BE_Beschriftung03.Visible = False
                .BE_Beschriftung04.Visible = False
                .BE_Beschriftung04.Visible = False
                .BE_Beschriftung05.Visible = False
                .BE_Beschriftung06.Visible = False
                .BE_Beschriftung07.Visible = False
                .BE_Beschriftung08.Visible = False
                .BE_Beschriftung09.Visible = False

                .T_Servername.Visible = False
                .T_Anmeldename.Visible = False
                .T_Kennwort.Visible = False
                .T_Datenbank.Visible = False
                .B_DateiEintragen.Visible = False
                .B_PasswortZeigenTrueFalse.Visible = False

                .LL_ObroRioBeschreibung.Visible = False
                .LL_SQLServerBeschreibung.Visible = False

            Else

                ' In the update-check mode the start screen is brought back before Art reapplies
                ' the option layout.
                If .T_DateiDownloadArt.Text = "UpdateProgrammVersionPruefen" Then
                    .ListView2.Visible = True
                    .T_StartInfo.Visible = True
                    .PIC_Bild01.Visible = True
                End If
                .T_Allgemeine_Bedingungen.Visible = False
                Call Art()

            End If

        End With
    End Sub

    ''' <summary>
    ''' Builds the start screen text. The seven leading line breaks push it down inside T_StartInfo.
    ''' </summary>
    Public Sub STARTInfo()

        TextString = ""
        With Hauptmaske

            TextString += vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
            TextString += "DOWNLOAD CENTER"
            TextString += vbNewLine & vbNewLine


            TextString += "Beispielfirma GmbH"
            TextString += vbNewLine
            TextString += "Musterstraße 1"
            TextString += vbNewLine
            TextString += "1234 Musterstadt"
            TextString += vbNewLine & vbNewLine

            TextString += "www.beispielfirma.example"
            TextString += vbNewLine
            TextString += "software.beispielfirma.example"
            TextString += vbNewLine & vbNewLine

            TextString += "service@beispielfirma.example"

            .T_StartInfo.Text = TextString
        End With
    End Sub

    Public Sub WebseiteOeffnen()

        ' The argument is a web address rather than a program path, so it opens only when the
        ' process start goes through the shell's address handling.
        System.Diagnostics.Process.Start("www.beispielfirma.example")

    End Sub

    ''' <summary>
    ''' Appends Text as one line to the file and creates the file when it is absent. Exceptions are
    ''' swallowed, so a failed write shows no message and nothing signals it to the caller.
    ''' </summary>
    Public Sub DateiSchreiben(PfadDatei, Text) 'nicht SQL -Abfragen


        Try
            'ist Datei schon vorhanden 
            If System.IO.File.Exists(CStr(PfadDatei)) Then
                ' Opened with append set to True, so existing content is kept and Text plus CRLF
                ' goes at the end.
                Dim schreibwert As New System.IO.StreamWriter(CStr(PfadDatei), True)
                schreibwert.Write(Text + vbCrLf)
                schreibwert.Close()
            Else
                ' File.AppendText creates the file when it does not exist. WriteLine then adds the
                ' line break.
                Using sw As System.IO.StreamWriter = System.IO.File.AppendText(PfadDatei)

                    sw.WriteLine(Text)
                    sw.Close()

                End Using
            End If

        Catch ex As Exception
        End Try


    End Sub

End Module
