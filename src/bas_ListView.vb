''' <summary>
''' Fills the form's ListView2 with one row per program component, showing whether each is
''' installed, which version is present, which version the update files offer, and its license
''' entry. ListboxLoeschen empties the list and turns its checkboxes on. ListboxEinlesen only
''' appends rows and never clears, so calling it twice adds duplicate rows unless the list is
''' emptied first. Each row reads sections from text files in one target folder:
''' Versionsupdate_Info.txt for the offered version, Lizenzinfo.txt for the license, and, in update
''' mode, Versionsupdate_Info_Computer.txt for the installed version of the .ade components. The
''' main program row runs first and writes its install state into T_HauptsoftwareTrueFalse, which
''' every later row reads in update mode before comparing versions.
''' </summary>
Module bas_ListView
    ''' <summary>
    ''' Removes every row but keeps the column headers. It also turns checkboxes back on, since
    ''' ListboxEinlesen switches them off when the main program is missing in installation mode.
    ''' </summary>
    Public Sub ListboxLoeschen()

        With Hauptmaske
            .ListView2.CheckBoxes = True
            With .ListView2.Items
                .Clear()
            End With
        End With

    End Sub

    ''' <summary>
    ''' Builds ten rows in a fixed order: main program, Auftragsplanung, Datanorm, Seriendruck,
    ''' Systemeinstellung, the two Fibu interfaces, ONLV, SQL backup client and TAPI. The mode comes
    ''' from T_Start.Text. With "Installation", the .ade components are versioned from the files
    ''' themselves; any other text reads their versions from the computer's version file.
    ''' </summary>
    Public Sub ListboxEinlesen()
        Dim Version_Programm As String
        Dim Version_update As String
        Dim Installstatus As String
        Dim Prüfstatus As String
        Dim Datei As String
        Dim Pfad As String
        Dim Lizenz As String
        Dim Vorhanden As String
        Dim Listeneintrag As ListViewItem

        With Hauptmaske

            ' T_ZielPfad02 wins when its folder exists; otherwise T_ZielPfad is used and created
            ' if needed, so every later path is built on a folder that exists. Example: if
            ' T_ZielPfad02 points to a missing folder and T_ZielPfad to an existing one, Pfad
            ' becomes T_ZielPfad.Text.
            If IO.Directory.Exists(.T_ZielPfad02.Text) Then
                Pfad = .T_ZielPfad02.Text
            Else
                If IO.Directory.Exists(.T_ZielPfad.Text) Then
                    Pfad = .T_ZielPfad.Text
                Else
                    ' An empty or invalid T_ZielPfad makes CreateDirectory throw before any row is
                    ' added.
                    IO.Directory.CreateDirectory(.T_ZielPfad.Text)
                    Pfad = .T_ZielPfad.Text
                End If
            End If

            ' Prüfstatus is not reset between components. When the main program is not installed,
            ' every later row in update mode skips the version comparison and keeps its "nicht
            ' möglich". In installation mode, every row reuses the value set for the main program.
            Prüfstatus = ""

            ' Turned on at the start of every read; the main program row may switch it off again
            ' in installation mode.
            .ListView2.CheckBoxes = True

            ' In installation mode the third header is hidden by moving its width onto the second
            ' header, so the total visible width stays the same. Example: widths 200 and 120
            ' become 320 and 0. A second call adds 0, and this method never restores the old
            ' width. Vorhanden holds the width as text and is converted back to a number in the
            ' addition.
            If Hauptmaske.T_Start.Text = "Installation" Then
                With .ColumnHeader3
                    Vorhanden = .Width
                    .Width = 0
                End With

                With .ColumnHeader2
                    .Width = .Width + Vorhanden
                End With

            End If

            With .ListView2.Items

                'OBRORIO
                Datei = "OBRORIO.ade"
                ' Full path of the component file. For .ade components only the installation
                ' branch reads it; the .exe rows further down read it in both modes.
                Dim Komplett_Datei As String = Pfad & "\" & Datei

                'Versionslisieren Programm auf Computer 
                If Hauptmaske.T_Start.Text = "Installation" Then
                    ' Version_ADE takes the version from the file itself; an empty result is
                    ' treated below as not installed.
                    Version_Programm = bas_Dateieigenschaften.Version_ADE(Komplett_Datei)
                Else
                    ' In update mode the installed version comes from the computer's version file,
                    ' under the same section name the update file uses, so the two strings can be
                    ' compared directly.
                    Version_Programm = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info_Computer.txt", "[Hauptprogramm]")
                End If

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[Hauptprogramm]")

                ' An empty license value is replaced by "NEIN" a few lines down, so the license
                ' column never stays blank.
                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Hauptprogramm]")
                ' Only the installed version decides the install status: any non-empty text counts
                ' as installed.
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                    ' Assigning a Boolean to Text stores "True" or "False". Every later row and
                    ' the final option choice compare against the string "False", so they depend
                    ' on this text form.
                    Hauptmaske.T_HauptsoftwareTrueFalse.Text = True
                Else
                    Installstatus = "nicht installiert"
                    ' Setting this here is what blocks the version comparison for the main program
                    ' and, with T_HauptsoftwareTrueFalse, for all later components in update mode.
                    Prüfstatus = "nicht möglich"
                    Hauptmaske.T_HauptsoftwareTrueFalse.Text = False
                End If


                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                ' Installation mode never compares versions for the main program. Installed means
                ' "Update" and a checked row; missing means "nicht möglich".
                If Hauptmaske.T_Start.Text = "Installation" Then
                    If Installstatus = "installiert" Then
                        Prüfstatus = "Update"
                    Else
                        Prüfstatus = "nicht möglich"
                        ' With the main program missing, checkboxes are switched off for the whole
                        ' list, including rows added afterwards, so nothing in the list can be
                        ' ticked.
                        Hauptmaske.ListView2.CheckBoxes = False
                    End If


                Else
                    'Wenn Vorgang nicht möglich
                    If Prüfstatus = "nicht möglich" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            ' Equality is a plain string comparison, not a numeric one. Example:
                            ' "2.1" and "2.1" give OK, while "2.1" and "2.10" differ and lead to
                            ' Update.
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                ' Installed and offered versions differ and the update file has an
                                ' entry. An update is offered whether the offered version is
                                ' higher or lower.
                                Prüfstatus = "Update"
                            Else
                                ' No entry for this section in Versionsupdate_Info.txt means there
                                ' is nothing to offer.
                                Prüfstatus = "nicht möglich"
                            End If
                        End If

                    End If
                End If

                ' The status is the item text, shown in the first column. The five sub-items
                ' follow in a fixed order: name, installed version, offered version, install
                ' status, license.
                Listeneintrag = .Add(Prüfstatus)

                ' Only "Update" rows start checked, so the checked rows are the ones proposed for
                ' updating; "OK" and "nicht möglich" start unchecked.
                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("Hauptprogramm")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)


                'Terminplanung
                Datei = "OBRORIO_Terminplanung01.ade"
                ' The Auftragsplanung row is read from the Terminplanung01 file, but from the
                ' [Auftragsplanung] section of the text files.
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslist Programm auf Computer 
                If Hauptmaske.T_Start.Text = "Installation" Then
                    Version_Programm = bas_Dateieigenschaften.Version_ADE(Komplett_Datei)
                Else

                    Version_Programm = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info_Computer.txt", "[Auftragsplanung]")

                End If

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[Auftragsplanung]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Auftragsplanung]")
                ' Unlike the main program row, a missing component neither sets Prüfstatus nor
                ' touches T_HauptsoftwareTrueFalse. In update mode its status still comes from the
                ' version comparison below.
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                ' The check is against the text "False" written by the main program row. Any other
                ' text, including "True", lets the version comparison run.
                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            ' Two empty strings also count as equal. A component that is neither
                            ' recorded on the computer nor listed in the update file gets "OK" and
                            ' stays unchecked.
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                ' Add returns the new ListViewItem, so the sub-items added through Listeneintrag
                ' below attach to this row.
                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("Auftragsplanung")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)


                'Datenormschnittstelle
                Datei = "OBRORIODatanorm.ade"
                ' Each .ade component repeats the same steps with its own file and section, and no
                ' helper is shared. A change to the comparison rules has to be made in every block
                ' to keep all rows consistent.
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                If Hauptmaske.T_Start.Text = "Installation" Then
                    Version_Programm = bas_Dateieigenschaften.Version_ADE(Komplett_Datei)
                Else

                    Version_Programm = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info_Computer.txt", "[Datanorm]")

                End If

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[Datanorm]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Datanorm]")
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If


                ' With the main program installed, the update-mode status is "OK" for equal
                ' strings, "Update" for differing strings with a non-empty offered version, and
                ' otherwise "nicht möglich".
                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If


                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("Datanorm")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)


                'Seriendruck
                Datei = "OBRORIOSeriendruck.ade"
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                If Hauptmaske.T_Start.Text = "Installation" Then
                    Version_Programm = bas_Dateieigenschaften.Version_ADE(Komplett_Datei)
                Else

                    Version_Programm = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info_Computer.txt", "[Seriendruck]")

                End If

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[Seriendruck]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Seriendruck]")
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If
                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("Seriendruck")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)

                'Systemeinstellung
                Datei = "OBRORIO_Systemeinstellung.ade"
                ' The file name must match the file on disk exactly, because an empty version from
                ' Version_ADE is read as "nicht installiert".
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                If Hauptmaske.T_Start.Text = "Installation" Then
                    Version_Programm = bas_Dateieigenschaften.Version_ADE(Komplett_Datei)
                Else

                    Version_Programm = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info_Computer.txt", "[Systemeinstellung]")

                End If

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[Systemeinstellung]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[Systemeinstellung]")
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("Systemeinstellung")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)

                'Fibu-BMD
                Datei = "OBRORIO_BMD_Schnittstelle.ade"
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                If Hauptmaske.T_Start.Text = "Installation" Then
                    Version_Programm = bas_Dateieigenschaften.Version_ADE(Komplett_Datei)
                Else

                    ' Section names for the Fibu interfaces include hyphens and must match the
                    ' entries in all three text files exactly, or the lookups come back empty.
                    Version_Programm = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info_Computer.txt", "[BMD-Fibu-Schnittstelle]")

                End If

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[BMD-Fibu-Schnittstelle]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[BMD-Fibu-Schnittstelle]")
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                ' The label shown differs from the section name [BMD-Fibu-Schnittstelle]; only the
                ' section name is used for the lookups.
                Listeneintrag.SubItems.Add("Fibu Schnittstelle BMD")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)

                'Fibu-RZL
                Datei = "OBRORIO_RZL_Schnittstelle.ade"
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                If Hauptmaske.T_Start.Text = "Installation" Then
                    Version_Programm = bas_Dateieigenschaften.Version_ADE(Komplett_Datei)
                Else

                    Version_Programm = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info_Computer.txt", "[RZL-Fibu-Schnittstelle]")

                End If

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[RZL-Fibu-Schnittstelle]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[RZL-Fibu-Schnittstelle]")

                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("Fibu Schnittstelle RZL")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)

                'ONLV
                Datei = "OBRORIO.ONLV.exe"
                ' From here on the components are .exe files. Version_EXE reads the file's version
                ' in both modes, and Versionsupdate_Info_Computer.txt is not read for these rows.
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                Version_Programm = bas_Dateieigenschaften.Version_EXE(Komplett_Datei)

                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[ONLV]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[ONLV]")
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("ONLV")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)

                'SQL-Sicherung
                Datei = "OBRORIO.SQLSicherung.Client.exe"
                ' The section name SQLSicherungClient has no spaces, unlike the label "SQL
                ' Sicherung Client" shown in the row.
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                Version_Programm = bas_Dateieigenschaften.Version_EXE(Komplett_Datei)


                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[SQLSicherungClient]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[SQLSicherungClient]")
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("SQL Sicherung Client")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)

                'Tapi Datei
                Datei = "OBRORIO_TAPI.exe"

                ' The TAPI row is read from the [TAPIAusgehend] section and shown as "TAPI
                ' ausgehend".
                Komplett_Datei = Pfad & "\" & Datei

                'Versionslisten Programm auf Computer 
                Version_Programm = bas_Dateieigenschaften.Version_EXE(Komplett_Datei)


                'Versions der Update-Datei einlesen
                Version_update = bas_IniAuslesen.IniAuslesen(Pfad & "\Versionsupdate_Info.txt", "[TAPIAusgehend]")

                Lizenz = bas_IniAuslesen.IniAuslesen(Pfad & "\Lizenzinfo.txt", "[TAPIAusgehend]")
                If Version_Programm <> "" Then
                    Installstatus = "installiert"
                Else
                    Installstatus = "nicht installiert"
                End If

                'Prüfen ob eine Lizenz vorhanden ist 
                If Lizenz <> "" Then
                Else
                    Lizenz = "NEIN"
                End If

                If Hauptmaske.T_Start.Text = "Installation" Then
                Else
                    'Wenn Vorgang nicht möglich
                    If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                    Else
                        'verschiedenheit
                        If Version_Programm = Version_update Then
                            Prüfstatus = "OK"
                        Else
                            'wenn Versionsdatei existiert
                            If Version_update <> "" Then
                                Prüfstatus = "Update"
                            Else
                                Prüfstatus = "nicht möglich"
                            End If
                        End If
                    End If
                End If

                ' Last of the ten rows; rows appear in the list in the order they are added here.
                Listeneintrag = .Add(Prüfstatus)

                If Prüfstatus = "Update" Then
                    Listeneintrag.Checked = True
                Else
                    Listeneintrag.Checked = False
                End If

                Listeneintrag.SubItems.Add("TAPI ausgehend")
                Listeneintrag.SubItems.Add(Version_Programm)
                Listeneintrag.SubItems.Add(Version_update)
                Listeneintrag.SubItems.Add(Installstatus)
                Listeneintrag.SubItems.Add(Lizenz)

            End With

            ' Without the main program nothing can be updated, so the installation view is chosen.
            If Hauptmaske.T_HauptsoftwareTrueFalse.Text = "False" Then
                ' Runs after all rows are built. The main program row always writes "True" or
                ' "False", so exactly one of the two options gets checked here.
                .OP_Art01.Checked = True
            Else
                .OP_Art02.Checked = True
            End If

        End With


    End Sub
End Module
