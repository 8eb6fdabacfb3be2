' Fills ListView1 on Hauptmaske with one checkable row per installable component. Each row has the
' text "Download" plus three subitems: the component name, a version string looked up in
' Versionsupdate_Info.txt or Lizenzinfo.txt, and a licence marker. ListboxLoeschenInstall empties
' the list. ListboxEinlesenInstall only appends, so calling it again without clearing first adds
' every row twice. Pfad is set at the start of ListboxEinlesenInstall and used for every lookup.
Imports System.IO
Imports System.Windows.Forms

Module bas_ListViewInstall
    Dim Pfad As String
    Dim Datei As String
    Dim PfadDatei As String

    Public Sub ListboxLoeschenInstall()
        With Hauptmaske
            .ListView1.CheckBoxes = True
            With .ListView1.Items
                .Clear()
            End With
        End With
    End Sub

    ''' <summary>
    ''' Picks the source folder: T_ZielPfad02 if it exists, else T_ZielPfad, which is created when
    ''' missing.
    ''' </summary>
    Public Sub ListboxEinlesenInstall()

        With Hauptmaske

            If Directory.Exists(.T_ZielPfad02.Text) = True Then
                Pfad = .T_ZielPfad02.Text
            Else

                If Directory.Exists(.T_ZielPfad.Text) = True Then
                    Pfad = .T_ZielPfad.Text
                Else
                    ' A freshly created folder contains neither info file, so every IniAuslesen
                    ' call below returns "" and the version columns stay empty.
                    Directory.CreateDirectory(.T_ZielPfad.Text)
                    Pfad = .T_ZielPfad.Text
                End If
            End If

            .ListView1.CheckBoxes = True

            Dim lvi As ListViewItem

            ' Info einfügen Hauptprogramm ####################################################
            With .ListView1.Items

                ' Each IniAuslesen call reopens and rescans the file, taking the line after the
                ' bracketed marker; a marker that is absent leaves the subitem empty.
                lvi = .Add("Download")
                With lvi
                    .Checked = True
                    .SubItems.Add("Hauptprogramm")
                    .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Versionsupdate_Info.txt", "[DownloadHauptprogramm]"))
                    .SubItems.Add("JA")
                End With

                ' Info einfügen Speichern unter ####################################################

                lvi = .Add("Download")
                With lvi
                    .Checked = True
                    .SubItems.Add("Speichern unter (Explorer und Outlook)")
                    .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Versionsupdate_Info.txt", "[DownloadSpeichernUnter]"))
                    .SubItems.Add("JA")
                End With

                lvi = .Add("Download") ' Automatisches Update ##########################################################
                With lvi

                    .Checked = True
                    .SubItems.Add("Automatisches Update")
                    .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Versionsupdate_Info.txt", "[DownloadClientUpdate]"))
                    .SubItems.Add("JA")
                End With

                lvi = .Add("Download") ' Info einfügen Interne Kommunikation ####################################################
                With lvi

                    .Checked = True
                    .SubItems.Add("Interne Kommunikation")
                    .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Versionsupdate_Info.txt", "[DownloadInterneKommunikation]"))
                    .SubItems.Add("JA")
                End With

                lvi = .Add("Download") ' Info einfügen Runtime ####################################################
                With lvi
                    .Checked = True
                    .SubItems.Add("Microsoft Runtime")
                    .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Versionsupdate_Info.txt", "[DownloadRuntime]"))
                    .SubItems.Add("kostenlos")
                End With

                lvi = .Add("Download") ' Info einfügen Runtime ####################################################
                With lvi
                    .Checked = True
                    .SubItems.Add("Microsoft Runtime Service Pack 3")
                    ' This row reads the same [DownloadRuntime] marker as the row above, so both
                    ' runtime rows always show the same text.
                    .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Versionsupdate_Info.txt", "[DownloadRuntime]"))
                    .SubItems.Add("kostenlos")
                End With

                lvi = .Add("Download") ' Info einfügen Datenbank ####################################################
                With lvi
                    ' The database row is the only one added unchecked.
                    .Checked = False

                    ' Both branches read the same two markers for name and version. Only the
                    ' licence column differs: "JA" when the line after [SQLServerRuntime] is
                    ' exactly "JA", otherwise "kostenlos", including when the file or marker is
                    ' missing.
                    If bas_IniAuslesen.IniAuslesen(Pfad + "\Lizenzinfo.txt", "[SQLServerRuntime]") = "JA" Then
                        .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Lizenzinfo.txt", "[SQLServerVersion]"))
                        .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Lizenzinfo.txt", "[SQLServerVersionNummer]"))
                        .SubItems.Add("JA")
                    Else
                        .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Lizenzinfo.txt", "[SQLServerVersion]"))
                        .SubItems.Add(bas_IniAuslesen.IniAuslesen(Pfad + "\Lizenzinfo.txt", "[SQLServerVersionNummer]"))
                        .SubItems.Add("kostenlos")
                    End If

                End With

            End With

        End With

    End Sub
End Module
