' Main form of a download and update tool: on load it positions its overlapping panels in code and
' chooses installation or update mode by whether the command line is empty. In update mode the
' command line serves as the license key and the program's own folder as the update target. Most
' event handlers pass straight to routines such as Art, StatusUpdate, DownloadProgrammeStarten and
' DatabaseIniSchreiben. Text values of controls like T_Start, T_ProgrammDownloadUpdaten,
' T_DateiDownloadArt, T_ZielPfad and T_ZielPfad02 act as state shared with those routines, and two
' timers poll download state and progress.
Imports Microsoft.VisualBasic.FileIO

Public Class Hauptmaske

    Private Sub Hauptmaske_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The window title carries the running assembly's product version, so it follows each
        ' build without code changes.
        Me.Text = "M.CONNECT Download (Version " & Application.ProductVersion & " © 2017 - 2018 by M.CONNECT® Systemhaus GmbH)"

        Me.Height = 450

        ' The picture and the start-info box are placed over the upper area at fixed pixel
        ' positions; the form height above is fixed to match.
        PIC_Bild01.Left = 176
        PIC_Bild01.Top = 65
        PIC_Bild01.Width = 302
        PIC_Bild01.Height = 121

        T_StartInfo.Left = 12
        T_StartInfo.Top = 56
        T_StartInfo.Width = 650
        T_StartInfo.Height = 349

        ' Most panels below are derived from ListView1's position and size, so moving or resizing
        ' ListView1 in the designer moves all of them.
        ListView1.Height = 215

        LL_ObroRioBeschreibung.Top = ListView1.Top + 25 'M.CONNECT Installationsbeschreibung
        LL_SQLServerBeschreibung.Top = LL_ObroRioBeschreibung.Top + 50 'M.CONNECT SQL-SERVER Installationsbeschreibung

        ' ListView2 occupies exactly the same rectangle as ListView1, so the two overlap
        ' completely.
        ListView2.Top = ListView1.Top
        ListView2.Left = ListView1.Left
        ListView2.Width = ListView1.Width
        ListView2.Height = ListView1.Height

        'Lizenzinfo über ListView eingeben:
        T_Lizenzinfo.Top = ListView1.Top - 24
        ' The panel starts 24 px above ListView1 and grows by 24 px, so both bottom edges match;
        ' with ListView1.Top = 100 it gets Top 76 and Height 239, ending at 315 = 100 + 215.
        T_Lizenzinfo.Left = ListView1.Left
        T_Lizenzinfo.Width = ListView1.Width
        T_Lizenzinfo.Height = ListView1.Height + 24

        ' Left column: inset 10 px and 17 px from the panel, and 32 px shorter, which leaves a 15
        ' px bottom margin.
        T_Lizenzinfo02.Top = T_Lizenzinfo.Top + 17
        T_Lizenzinfo02.Left = T_Lizenzinfo.Left + 10
        T_Lizenzinfo02.Width = 200
        T_Lizenzinfo02.Height = T_Lizenzinfo.Height - 32

        T_Lizenzinfo03.Top = T_Lizenzinfo02.Top
        ' Right column: it begins where the 200 px left column ends and is ListView1.Width - 220
        ' wide, so its right edge lands 10 px inside the panel, matching the left inset.
        T_Lizenzinfo03.Left = T_Lizenzinfo02.Left + T_Lizenzinfo02.Width
        T_Lizenzinfo03.Width = ListView1.Width - T_Lizenzinfo02.Width - 20
        T_Lizenzinfo03.Height = T_Lizenzinfo02.Height

        T_InfoProgrammOffen.Top = T_Lizenzinfo.Top
        T_InfoProgrammOffen.Left = T_Lizenzinfo.Left
        T_InfoProgrammOffen.Width = T_Lizenzinfo.Width
        T_InfoProgrammOffen.Height = T_Lizenzinfo.Height

        T_InfoProgrammOffen02.Top = T_Lizenzinfo.Top + 17
        T_InfoProgrammOffen02.Left = T_Lizenzinfo.Left + 10
        T_InfoProgrammOffen02.Width = 200
        T_InfoProgrammOffen02.Height = T_Lizenzinfo.Height - 32

        ' Aligned to T_Lizenzinfo02, whose position equals T_InfoProgrammOffen02's, so this
        ' panel's columns coincide with the license panel's columns.
        T_InfoProgrammOffen03.Top = T_Lizenzinfo02.Top
        T_InfoProgrammOffen03.Left = T_Lizenzinfo02.Left + T_Lizenzinfo02.Width
        T_InfoProgrammOffen03.Width = ListView1.Width - T_Lizenzinfo02.Width - 20
        T_InfoProgrammOffen03.Height = T_Lizenzinfo02.Height

        BE_ZielPfad02.Top = BE_ZielPfad.Top
        T_ZielPfad02.Top = T_ZielPfad.Top

        ' Connection fields form a grid: captions at panel Left + 50, values at Left + 180, rows
        ' 25 px apart starting 15 px below the panel top.
        BE_Beschriftung01.Top = T_Lizenzinfo.Top + 15
        BE_Beschriftung01.Left = T_Lizenzinfo.Left + 180

        BE_Beschriftung02.Left = T_Lizenzinfo.Left + 50
        BE_Beschriftung03.Left = T_Lizenzinfo.Left + 50
        BE_Beschriftung04.Left = T_Lizenzinfo.Left + 50
        BE_Beschriftung04.Left = T_Lizenzinfo.Left + 50
        BE_Beschriftung05.Left = T_Lizenzinfo.Left + 50
        BE_Beschriftung06.Left = T_Lizenzinfo.Left + 50
        BE_Beschriftung09.Left = T_Lizenzinfo.Left + 50

        ' Row tops: row n lies (n - 1) * 25 px below BE_Beschriftung01; BE_Beschriftung09 is row
        ' 7.
        BE_Beschriftung02.Top = BE_Beschriftung01.Top + 25
        BE_Beschriftung03.Top = BE_Beschriftung02.Top + 25
        BE_Beschriftung04.Top = BE_Beschriftung03.Top + 25
        BE_Beschriftung05.Top = BE_Beschriftung04.Top + 25
        BE_Beschriftung06.Top = BE_Beschriftung05.Top + 25
        BE_Beschriftung09.Top = BE_Beschriftung06.Top + 25

        ' Text boxes sit 5 px above their caption row so the caption lines up with the box text;
        ' server name uses row 3, login row 5, password row 6, database row 7.
        T_Servername.Left = BE_Beschriftung01.Left
        T_Servername.Top = BE_Beschriftung03.Top - 5

        ' BE_Beschriftung07 and 08 fill the value column of rows 2 and 4, which have no text box.
        BE_Beschriftung07.Left = BE_Beschriftung01.Left
        BE_Beschriftung07.Top = BE_Beschriftung02.Top

        BE_Beschriftung08.Left = BE_Beschriftung01.Left
        BE_Beschriftung08.Top = BE_Beschriftung04.Top


        T_Anmeldename.Left = BE_Beschriftung01.Left
        T_Anmeldename.Top = BE_Beschriftung05.Top - 5

        T_Kennwort.Left = BE_Beschriftung01.Left
        T_Kennwort.Top = BE_Beschriftung06.Top - 5

        T_Datenbank.Left = BE_Beschriftung01.Left
        T_Datenbank.Top = BE_Beschriftung09.Top - 5

        T_Servername.Width = 330
        T_Anmeldename.Width = T_Servername.Width
        T_Kennwort.Width = T_Servername.Width
        T_Datenbank.Width = T_Servername.Width

        ' The write button sits one row below the database box, 30 px under it.
        B_DateiEintragen.Top = T_Datenbank.Top + 30
        B_DateiEintragen.Left = BE_Beschriftung01.Left
        B_DateiEintragen.Width = 200

        B_PasswortZeigenTrueFalse.Top = T_Kennwort.Top - 2
        B_PasswortZeigenTrueFalse.Left = T_Kennwort.Left + T_Kennwort.Width + 5

        ' Default login and database name; the user can overwrite both before writing the
        ' settings.
        T_Anmeldename.Text = "sa"
        T_Datenbank.Text = "obrorio"

        T_StartInfo.Visible = True


        'Pfad bei UPDATE wechseln:
        T_ZielPfad.Text = "C:\OBRORIO_install"

        ' A non-empty command line means update mode, where the target is the folder this
        ' executable runs from rather than a fixed default.
        If Command() <> "" Then
            T_ZielPfad02.Text = My.Application.Info.DirectoryPath
        Else
            T_ZielPfad02.Text = "C:\OBRORIO"
        End If

        'Überprüfung Autostart-Update von OBRORIO starten:
        STARTInfo()

        Dim Cmd_Variable As String

        ' In update mode the whole command line string becomes the license key shown in
        ' T_Lizenznummer.
        If Command() <> "" Then
            T_Start.Text = "Update"
            Cmd_Variable = Command()
            StatusUpdate() 'bas_Allgemein
        Else
            T_Start.Text = "Installation"
            Cmd_Variable = "Lizenzschlüssel hier eingeben"
        End If

        ' The key and the target folder come from the command line and program folder in update
        ' mode, so they cannot be edited then.
        If T_Start.Text = "Update" Then
            T_Lizenznummer.Enabled = False
            B_ZielOrdner.Enabled = False
        Else
            T_Lizenznummer.Enabled = True
            B_ZielOrdner.Enabled = True
        End If

        T_Lizenznummer.Text = Cmd_Variable
        T_Computer.Text = Environment.MachineName

        ' Reset the flag before the version check; if it is still "NEIN" afterwards, update mode
        ' calls StatusUpdate a second time.
        T_ProgrammDownloadUpdaten.Text = "NEIN"

        ' Update starten:
        UpdateProgrammVersonPruefen() 'bas_UpDownload

        If T_ProgrammDownloadUpdaten.Text = "NEIN" Then
            If T_Start.Text = "Update" Then
                StatusUpdate()
            End If
        End If

    End Sub

    'B_LizenzPruefen_Click
    Private Sub B_LizenzPruefen_Click(sender As Object, e As EventArgs) Handles B_LizenzPruefen.Click

        StatusUpdate()


    End Sub


    ''' <summary>
    ''' Called on each tick to poll the download state.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        PruefeDownloadOK()

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' Pending window messages are processed before Fortschritt runs on each tick.
        Application.DoEvents()
        Fortschritt()

    End Sub

    Private Sub KO_BedingungenLesen_CheckedChanged(sender As Object, e As EventArgs) Handles KO_BedingungenLesen.CheckedChanged
        AllgemeineBedingungen()
    End Sub

    Private Sub KO_BedingungenAkzeptieren_CheckedChanged(sender As Object, e As EventArgs) Handles KO_BedingungenAkzeptieren.CheckedChanged

        Art()

    End Sub

    Private Sub B_ZielOrdner_Click(sender As Object, e As EventArgs) Handles B_ZielOrdner.Click

        With FolderBrowserDialog1

            ' Each target path belongs to one option; cancelling a dialog leaves the path
            ' unchanged and skips any later dialog.
            If OP_Art01.Checked = True Then

                If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    T_ZielPfad.Text = FolderBrowserDialog1.SelectedPath
                Else : Exit Sub
                End If


            End If

            If OP_Art02.Checked = True Then


                If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    T_ZielPfad02.Text = FolderBrowserDialog1.SelectedPath
                Else : Exit Sub
                End If

            End If

        End With

    End Sub

    Private Sub T_Lizenznummer_Click(sender As Object, e As EventArgs) Handles T_Lizenznummer.Click

        ' Only these two exact placeholder texts are cleared on click, so a key the user has typed
        ' stays.
        If T_Lizenznummer.Text = "Lizenzschlüssel falsch" Then T_Lizenznummer.Text = ""
        If T_Lizenznummer.Text = "Lizenzschlüssel hier eingeben" Then T_Lizenznummer.Text = ""

    End Sub

    Private Sub PIC_Bild01_Click(sender As Object, e As EventArgs) Handles PIC_Bild01.Click

        WebseiteOeffnen()

    End Sub

    Private Sub B_UpdateStarten_Click(sender As Object, e As EventArgs) Handles B_UpdateStarten.Click

        ' A newer download center found at the start keeps its own download; otherwise the update
        ' and installation downloads start.
        If T_DateiDownloadArt.Text <> "UpdateProgrammVersionPruefen" Then T_DateiDownloadArt.Text = "Download_Install_Update"

        DownloadProgrammeStarten()

    End Sub

    Private Sub OP_Art01_CheckedChanged(sender As Object, e As EventArgs) Handles OP_Art01.CheckedChanged
        'Download auf lokales Laufwerk
        Art()
    End Sub

    Private Sub OP_Art02_CheckedChanged(sender As Object, e As EventArgs) Handles OP_Art02.CheckedChanged
        'Update auf lokales Laufwerk
        Art()

    End Sub
    ''' <summary>
    ''' Art runs on every change of an option, so the view reflects the current set of checked
    ''' options.
    ''' </summary>
    Private Sub OP_Art03_CheckedChanged(sender As Object, e As EventArgs) Handles OP_Art03.CheckedChanged
        'Beschreibungen anzeigen
        Art()

    End Sub

    Private Sub OP_Art04_CheckedChanged(sender As Object, e As EventArgs) Handles OP_Art04.CheckedChanged
        Art()
    End Sub


    Private Sub OP_Art05_CheckedChanged(sender As Object, e As EventArgs) Handles OP_Art05.CheckedChanged
        'Verbindung mit Server testen:
        Art()
    End Sub


    Private Sub B_TEST_Click(sender As Object, e As EventArgs) Handles B_TEST.Click

        TEST()

    End Sub

    Private Sub B_Ordner_Click(sender As Object, e As EventArgs) Handles B_Ordner.Click

        ' The Explorer opens the folder for the checked option; if neither of the two is checked,
        ' nothing happens.
        If OP_Art01.Checked = True Then Process.Start("explorer", T_ZielPfad.Text)
        If OP_Art02.Checked = True Then Process.Start("explorer", T_ZielPfad02.Text)

    End Sub

    Private Sub B_PasswortZeigenTrueFalse_Click(sender As Object, e As EventArgs) Handles B_PasswortZeigenTrueFalse.Click

        ' A null PasswordChar means the password is shown in clear, so a click hides it with "*"
        ' and the other way round; the caption names what the next click will do.
        If T_Kennwort.PasswordChar = vbNullChar Then
            T_Kennwort.PasswordChar = "*"c
            B_PasswortZeigenTrueFalse.Text = "Passwort sichtbar"
        Else
            T_Kennwort.PasswordChar = vbNullChar
            B_PasswortZeigenTrueFalse.Text = "Passwort nicht sichtbar"
        End If

    End Sub


    Private Sub B_DateiEintragen_Click(sender As Object, e As EventArgs) Handles B_DateiEintragen.Click

        DatabaseIniSchreiben()

    End Sub

    Private Sub LL_SQLServerBeschreibung_LinkClicked(ByVal sender As System.Object, _
ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LL_SQLServerBeschreibung.LinkClicked

        'Internetseite öffnen:

        Try
            ' Any exception from Process.Start is caught and discarded, so a failed launch shows
            ' no message.
            Process.Start("https://www.obrorio-software.example/downloads/installationshilfen/OBRORIO-SQLServer-Installationsbeschreibung.pdf")
        Catch ex As Exception
        End Try


    End Sub


    Private Sub LL_ObroRioBeschreibung_LinkClicked(ByVal sender As System.Object, _
ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LL_ObroRioBeschreibung.LinkClicked

        'Internetseite öffnen:

        Try
            ' As above, an error opening the document is ignored silently.
            Process.Start("https://www.obrorio-software.example/downloads/installationshilfen/OBRORIO-Installationsbeschreibung.pdf")
        Catch ex As Exception
        End Try


    End Sub

End Class
