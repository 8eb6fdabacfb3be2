Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports System.Net
Imports System.IO.Compression

Module bas_UpDownload

    Dim WithEvents Upload As System.Net.WebClient
    ''' <summary>
    ''' The single WebClient used for every transfer in this module: the synchronous DownloadFile
    ''' calls for license, version and updater files, and the DownloadFileAsync calls for packages.
    ''' A WebClient runs one operation at a time. That is why Download_Install_Update starts only
    ''' one row per call and PruefeDownloadOK waits for IsBusy to clear before the next dispatch.
    ''' Its progress and completion events move the list rows from one status to the next.
    ''' </summary>
    Friend WithEvents MyWebClient As New Net.WebClient
    ''' <summary>
    ''' Step counter for Fortschritt; it keeps its value between calls, so the bar advances one step
    ''' per call.
    ''' </summary>
    Private ZaehlerWert As Double

    ''' <summary>
    ''' Raised repeatedly during a DownloadFileAsync started by a Download_Update_* or
    ''' Download_Install_* method; the synchronous DownloadFile calls do not raise it.
    ''' T_DateiDownloadArt still holds the tag the starting method wrote, and the handler uses it to
    ''' find the list row the bytes belong to. Each tag must match one of the strings below exactly,
    ''' or its row never leaves "in Arbeit".
    ''' </summary>
    Private Sub MyWebClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles MyWebClient.DownloadProgressChanged
        Try
            With Hauptmaske
                ' Any progress for a known tag writes START into T_DateiDownloadOK, replacing the
                ' OK left by the previous file, so PruefeDownloadOK no longer sees OK while this
                ' transfer runs.
                If .T_DateiDownloadArt.Text = "UpdateHauptprogramm" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateAuftragsplanung" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateDatanorm" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateSeriendruck" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateSystemeinstellung" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateSchnittstelleBMD" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateSchnittstelleRZL" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateONLV" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateSQLSicherungClient" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "UpdateTAPIausgehend" Then .T_DateiDownloadOK.Text = "START"

                ' The same START marking, here for the new-installation tags whose rows live in
                ' ListView1.
                If .T_DateiDownloadArt.Text = "DownloadHauptprogramm" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "DownloadSpeichernUnter" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "DownloadAutomatischesUpdate" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "DownloadInterneKommunikation" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "DownloadRuntime" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "DownloadRuntimeServicePack3" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "DownloadSQLSERVER2014Standard64bit" Then .T_DateiDownloadOK.Text = "START"
                If .T_DateiDownloadArt.Text = "DownloadSQLSERVER2014Express64bit" Then .T_DateiDownloadOK.Text = "START"

                ' Bytes are converted to Decimal and divided twice by 1024; for example 5242880
                ' received bytes show as 5.00 MB and 1572864 as 1.50 MB.
                .txtInfo01.Text = String.Format("{0} MB", (CDec(e.BytesReceived) / 1024 / 1024).ToString("0.00"))
                ' The format leaves a trailing space after the percent sign, so the composed
                ' status line below has two spaces before the byte count.
                .txtInfo02.Text = String.Format("{0} % ", e.ProgressPercentage)
                .txtInfo03.Text = String.Format("{0} MB", (CDec(e.TotalBytesToReceive) / 1024 / 1024).ToString("0.00"))
                ' ProgressPercentage runs from 0 to 100 and goes straight into the bar, so the
                ' bar's range must cover it; an out-of-range value lands in the Catch and shows a
                ' message box for that event.
                .ProgressBar1.Value = e.ProgressPercentage

                ' Example: with T_Datei OBRORIO.zip at 42 percent of 12 MB, the line reads "Datei:
                ' OBRORIO.zip 42 %  5.04 MB / 12.00 MB".
                .T_Info.Text = "Datei: " & .T_Datei.Text & " " & .txtInfo02.Text & " " & .txtInfo01.Text & " / " & .txtInfo03.Text
                ' Completion is judged here by the percentage reaching 100, which can happen
                ' before DownloadFileCompleted fires; that is why PruefeDownloadOK also tests
                ' IsBusy before acting on the OK written here.
                If e.ProgressPercentage = 100 Then
                    ' Each update tag is tied to a fixed ListView2 row, 0 to 9, the same index its
                    ' Download_Update_* method read the version from, so the row order of the list
                    ' is part of the contract. Zip packages get the status entpacken, which makes
                    ' the next Download_Install_Update pass unpack them.
                    If .T_DateiDownloadArt.Text = "UpdateHauptprogramm" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(0).SubItems(0).Text = "entpacken"
                    If .T_DateiDownloadArt.Text = "UpdateAuftragsplanung" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(1).SubItems(0).Text = "entpacken"
                    If .T_DateiDownloadArt.Text = "UpdateDatanorm" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(2).SubItems(0).Text = "entpacken"
                    If .T_DateiDownloadArt.Text = "UpdateSeriendruck" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(3).SubItems(0).Text = "entpacken"
                    If .T_DateiDownloadArt.Text = "UpdateSystemeinstellung" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(4).SubItems(0).Text = "entpacken"
                    If .T_DateiDownloadArt.Text = "UpdateSchnittstelleBMD" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(5).SubItems(0).Text = "entpacken"
                    If .T_DateiDownloadArt.Text = "UpdateSchnittstelleRZL" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(6).SubItems(0).Text = "entpacken"
                    ' The three executable packages, rows 7 to 9, get kopieren instead, so the
                    ' next pass copies them rather than unpacking them.
                    If .T_DateiDownloadArt.Text = "UpdateONLV" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(7).SubItems(0).Text = "kopieren"

                    If .T_DateiDownloadArt.Text = "UpdateSQLSicherungClient" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(8).SubItems(0).Text = "kopieren"
                    If .T_DateiDownloadArt.Text = "UpdateTAPIausgehend" Then .T_DateiDownloadOK.Text = "OK" : .ListView2.Items(9).SubItems(0).Text = "kopieren"

                    ' New-installation files need no after-step, so the ListView1 row goes
                    ' straight to OK and the bar is reset for the next file.
                    If .T_DateiDownloadArt.Text = "DownloadHauptprogramm" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(0).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                    If .T_DateiDownloadArt.Text = "DownloadSpeichernUnter" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(1).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                    If .T_DateiDownloadArt.Text = "DownloadAutomatischesUpdate" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(2).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                    If .T_DateiDownloadArt.Text = "DownloadInterneKommunikation" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(3).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                    If .T_DateiDownloadArt.Text = "DownloadRuntime" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(4).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                    If .T_DateiDownloadArt.Text = "DownloadRuntimeServicePack3" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(5).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                    If .T_DateiDownloadArt.Text = "DownloadSQLSERVER2014Standard64bit" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(6).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                    If .T_DateiDownloadArt.Text = "DownloadSQLSERVER2014Express64bit" Then .T_DateiDownloadOK.Text = "OK" : .ListView1.Items(6).SubItems(0).Text = "OK" : .ProgressBar1.Value = 0
                End If
            End With
        Catch ex As Exception
            ' Any exception here, such as a row index the list does not have, is only shown to the
            ' user; the transfer itself goes on.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fires once per DownloadFileAsync, for success and failure alike; a transfer without an error
    ''' returns at once and leaves the follow-up to the OK written by the progress handler.
    ''' </summary>
    Private Sub MyWebClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles MyWebClient.DownloadFileCompleted
        ' A failed download ends the run; its row reads FEHLER instead of staying "in Arbeit".
        If e.Error Is Nothing Then Exit Sub
        With Hauptmaske
            ' Turns off Timer1, the same timer Download_Install_Update switches on while it looks
            ' for rows to start and off when none is left.
            .Timer1.Enabled = False
            .T_Info.Text = "Fehler kein download möglich."
            ' Both lists are scanned because this handler cannot tell whether the failed file came
            ' from the update list or the new-installation list; the dispatcher marks one row in
            ' Arbeit per started download.
            For Each LVT In .ListView1.Items.Cast(Of ListViewItem).Concat(.ListView2.Items.Cast(Of ListViewItem))
                If LVT.SubItems(0).Text = "in Arbeit" Then LVT.SubItems(0).Text = "FEHLER"
            Next
        End With
    End Sub

    ''' <summary>
    ''' Tells whether another process holds a file by trying to open it exclusively: a binary
    ''' read/write open with LockReadWrite fails while the file is open elsewhere, and that failure
    ''' is read as in use. A missing file, or one that opens cleanly, yields False, the Boolean
    ''' default, because no Return runs on those paths.
    ''' </summary>
    Public Function IsFileInUse(ByVal fullFilePath As String) As Boolean
        Dim fileNumber As Integer
        ' The number is taken before the existence test, so the Finally block always has a number
        ' to close, even when FileOpen failed.
        fileNumber = FreeFile()
        If System.IO.File.Exists(fullFilePath) Then
            Try
                Microsoft.VisualBasic.FileOpen( _
                    fileNumber, _
                    fullFilePath, _
                    OpenMode.Binary, _
                    OpenAccess.ReadWrite, _
                    OpenShare.LockReadWrite)

            Catch
                ' Finally still runs after this Return and closes the number before the caller
                ' sees True.
                Return True
            Finally
                ' Runs on both paths; after a successful open it releases the lock at once, so the
                ' check does not leave the file held.
                Microsoft.VisualBasic.FileClose(fileNumber)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Decides whether the update may proceed by testing, for each checked ListView2 row, whether
    ''' that program's .ade file in the program folder is locked. Only the six rows with .ade files
    ''' are tested; the three executable rows never block. If any file is locked, the form switches
    ''' to a blocking message view and True is returned, and Download_Install_Update then starts
    ''' nothing. With no As clause, the result is a Boolean carried as Object.
    ''' </summary>
    Public Function ProgrammOffenTrueFalse()
        Dim infotext As String
        Dim infotext02 As String

        With Hauptmaske
            ProgrammOffenTrueFalse = False
            ' T_ZielPfad02 is the installed program folder, the same base under which
            ' Download_Update_* create TEMP_DOWNLOAD and into which zips are unpacked.
            Dim ZielPfad As String = .T_ZielPfad02.Text

            infotext = ""
            infotext02 = ""
            ' Only checked rows count; rows already started were unchecked by
            ' Download_Install_Update, so a running or finished row never blocks a later pass.
            For Each LVT In .ListView2.Items
                If LVT.Checked = True Then
                    If LVT.Subitems(1).Text = "Hauptprogramm" Then
                        ' The row caption selects a fixed .ade file name; a caption not listed
                        ' here is not tested at all.
                        If IsFileInUse(ZielPfad & "\OBRORIO.ade") = True Then
                            ' The two strings grow in step, one line each, so the name column and
                            ' the beenden column line up. Example: with the Hauptprogramm and
                            ' Datanorm files both locked, infotext holds those two names on two
                            ' lines and infotext02 holds beenden twice.
                            infotext = infotext + LVT.Subitems(1).Text
                            infotext = infotext + vbNewLine
                            infotext02 = infotext02 + "beenden"
                            infotext02 = infotext02 + vbNewLine
                            ProgrammOffenTrueFalse = True
                        End If
                    End If
                    If LVT.Subitems(1).Text = "Auftragsplanung" Then
                        If IsFileInUse(ZielPfad & "\OBRORIO_Terminplanung01.ade") = True Then
                            infotext = infotext + LVT.Subitems(1).Text
                            infotext = infotext + vbNewLine
                            infotext02 = infotext02 + "beenden"
                            infotext02 = infotext02 + vbNewLine
                            ProgrammOffenTrueFalse = True
                        End If
                    End If
                    If LVT.Subitems(1).Text = "Datanorm" Then
                        If IsFileInUse(ZielPfad & "\OBRORIODatanorm.ade") = True Then
                            infotext = infotext + LVT.Subitems(1).Text
                            infotext = infotext + vbNewLine
                            infotext02 = infotext02 + "beenden"
                            infotext02 = infotext02 + vbNewLine
                            ProgrammOffenTrueFalse = True
                        End If
                    End If
                    If LVT.Subitems(1).Text = "Seriendruck" Then
                        If IsFileInUse(ZielPfad & "\OBRORIOSeriendruck.ade") = True Then
                            infotext = infotext + LVT.Subitems(1).Text
                            infotext = infotext + vbNewLine
                            infotext02 = infotext02 + "beenden"
                            infotext02 = infotext02 + vbNewLine
                            ProgrammOffenTrueFalse = True
                        End If
                    End If
                    If LVT.Subitems(1).Text = "Systemeinstellung" Then
                        If IsFileInUse(ZielPfad & "\OBRORIO_Systemeinstellung.ade") = True Then
                            infotext = infotext + LVT.Subitems(1).Text
                            infotext = infotext + vbNewLine
                            infotext02 = infotext02 + "beenden"
                            infotext02 = infotext02 + vbNewLine
                            ProgrammOffenTrueFalse = True
                        End If
                    End If
                    If LVT.Subitems(1).Text = "Fibu Schnittstelle BMD" Then
                        If IsFileInUse(ZielPfad & "\OBRORIO_BMD_Schnittstelle.ade") = True Then
                            infotext = infotext + LVT.Subitems(1).Text
                            infotext = infotext + vbNewLine
                            infotext02 = infotext02 + "beenden"
                            infotext02 = infotext02 + vbNewLine
                            ProgrammOffenTrueFalse = True
                        End If
                    End If
                    If LVT.Subitems(1).Text = "Fibu Schnittstelle RZL" Then
                        If IsFileInUse(ZielPfad & "\OBRORIO_RZL_Schnittstelle.ade") = True Then
                            infotext = infotext + LVT.Subitems(1).Text
                            infotext = infotext + vbNewLine
                            infotext02 = infotext02 + "beenden"
                            infotext02 = infotext02 + vbNewLine
                            ProgrammOffenTrueFalse = True
                        End If
                    End If
                End If
            Next
            ' The blocking view is built only when at least one file was locked; otherwise the
            ' form is left unchanged and False is returned.
            If ProgrammOffenTrueFalse = True Then

                ' With all four mode options cleared, neither branch of Download_Install_Update
                ' runs until a mode is chosen again.
                .OP_Art01.Checked = False
                .OP_Art02.Checked = False
                .OP_Art03.Checked = False
                .OP_Art04.Checked = False

                .ListView1.Visible = False
                .ListView2.Visible = False

                .T_Lizenzinfo.Visible = False
                .T_Lizenzinfo02.Visible = False
                .T_Lizenzinfo03.Visible = False
                .BE_ZielPfad.Visible = False
                .T_ZielPfad.Visible = False
                .BE_ZielPfad02.Visible = False
                .T_ZielPfad02.Visible = False

                .B_ZielOrdner.Visible = False
                .B_Ordner.Visible = False

                ' The lists and path controls were hidden above so these three labels take their
                ' place.
                .T_InfoProgrammOffen02.Text = infotext
                .T_InfoProgrammOffen03.Text = infotext02
                .T_InfoProgrammOffen.Visible = True
                .T_InfoProgrammOffen02.Visible = True
                .T_InfoProgrammOffen03.Visible = True

                ' The start button stays disabled; nothing in this method enables it again.
                .B_UpdateStarten.Enabled = False

            End If
        End With
    End Function

    ''' <summary>
    ''' Dispatcher for both runs, entered once to begin and again from PruefeDownloadOK after each
    ''' finished file. In update mode (OP_Art02), each pass first finishes the after-steps of
    ''' downloaded ListView2 rows, copying exe files or unpacking zips from TEMP_DOWNLOAD. It then
    ''' starts the next checked row marked Update and returns. In new-installation mode (OP_Art01),
    ''' it starts the next checked ListView1 row marked Download. Each mode starts at most one
    ''' download per pass, to match the single shared WebClient.
    ''' </summary>
    Public Sub Download_Install_Update()
        With Hauptmaske
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            'Update installieren
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            If .OP_Art02.Checked = True Then
                ' The lock test runs again on every pass, but only rows still checked are tested,
                ' so rows already started do not stop the run.
                If ProgrammOffenTrueFalse() = True Then
                    Exit Sub
                End If
                ' Timer1 is switched on before looking for work and switched off again below if no
                ' row could be started.
                .Timer1.Enabled = True
                ' Set only when a row's download is started; it decides whether Timer1 stays on.
                Dim DownloadGestartet As Boolean = False
                With .ListView2
                    For Each LVT In .Items
                        ' A downloaded row is unchecked and carries kopieren or entpacken, set by
                        ' the progress handler at 100 percent; rows still checked are waiting for
                        ' their download and are skipped here.
                        If LVT.Checked = False And LVT.SubItems(0).Text = "kopieren" Then
                            ' ONLV
                            If LVT.SubItems(1).Text = "ONLV" Then
                                LVT.SubItems(0).Text = "OK"
                                ' The exe is copied from TEMP_DOWNLOAD into the program folder
                                ' under the same file name that its Download_Update_* method saved
                                ' it as.
                                bas_kopieren.Kopieren(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO.ONLV.exe", Hauptmaske.T_ZielPfad02.Text & "\OBRORIO.ONLV.exe")
                                ' Column 3 holds the offered version and column 2 the installed
                                ' one; copying 3 into 2 records the new version as installed, and
                                ' column 4 receives the text installiert.
                                LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                LVT.SubItems(4).Text = "installiert"
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            ' SQL Sicherung Client
                            If LVT.SubItems(1).Text = "SQL Sicherung Client" Then
                                LVT.SubItems(0).Text = "OK"
                                bas_kopieren.Kopieren(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO.SQLSicherung.Client.exe", Hauptmaske.T_ZielPfad02.Text & "\OBRORIO.SQLSicherung.Client.exe")
                                LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                LVT.SubItems(4).Text = "installiert"
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            'TAPI ausgehend
                            If LVT.SubItems(1).Text = "TAPI ausgehend" Then
                                LVT.SubItems(0).Text = "OK"
                                bas_kopieren.Kopieren(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO_TAPI.exe", Hauptmaske.T_ZielPfad02.Text & "\OBRORIO_TAPI.exe")
                                LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                LVT.SubItems(4).Text = "installiert"
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                        End If
                        '------------------------------------------------------------------------------------------------------
                        If LVT.Checked = False And LVT.SubItems(0).Text = "entpacken" Then
                            'Hauptprogramm
                            If LVT.SubItems(1).Text = "Hauptprogramm" Then
                                ' The text returned by ZipEntpacken becomes the row status
                                ' directly, so the version columns are updated only when it
                                ' returns exactly OK. A row whose result is neither OK nor a
                                ' status word this loop looks for is not touched again.
                                LVT.SubItems(0).Text = ZipEntpacken(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO.zip", Hauptmaske.T_ZielPfad02.Text, "OBRORIO.ade")
                                If LVT.SubItems(0).Text = "OK" Then
                                    LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                    LVT.SubItems(4).Text = "installiert"
                                End If
                                ' The bar is reset after every after-step, whatever its result.
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            'Auftragsplanung
                            If LVT.SubItems(1).Text = "Auftragsplanung" Then
                                LVT.SubItems(0).Text = ZipEntpacken(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO_Terminplanung01.zip", Hauptmaske.T_ZielPfad02.Text, "OBRORIO_Terminplanung01.ade")
                                If LVT.SubItems(0).Text = "OK" Then
                                    LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                    LVT.SubItems(4).Text = "installiert"
                                End If
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            'Datanorm
                            If LVT.SubItems(1).Text = "Datanorm" Then
                                LVT.SubItems(0).Text = ZipEntpacken(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIODatanorm.zip", Hauptmaske.T_ZielPfad02.Text, "OBRORIODatanorm.ade")
                                If LVT.SubItems(0).Text = "OK" Then
                                    LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                    LVT.SubItems(4).Text = "installiert"
                                End If
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            'Seriendruck
                            If LVT.SubItems(1).Text = "Seriendruck" Then
                                LVT.SubItems(0).Text = ZipEntpacken(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIOSeriendruck.zip", Hauptmaske.T_ZielPfad02.Text, "OBRORIOSeriendruck.ade")
                                If LVT.SubItems(0).Text = "OK" Then
                                    LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                    LVT.SubItems(4).Text = "installiert"
                                End If
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            'Systemeinstellung
                            If LVT.SubItems(1).Text = "Systemeinstellung" Then
                                LVT.SubItems(0).Text = ZipEntpacken(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO_Systemeinstellung.zip", Hauptmaske.T_ZielPfad02.Text, "OBRORIO_Systemeinstellung.ade")
                                If LVT.SubItems(0).Text = "OK" Then
                                    LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                    LVT.SubItems(4).Text = "installiert"
                                End If
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            'Fibu Schnittstelle BMD
                            If LVT.SubItems(1).Text = "Fibu Schnittstelle BMD" Then
                                LVT.SubItems(0).Text = ZipEntpacken(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO_BMD_Schnittstelle.zip", Hauptmaske.T_ZielPfad02.Text, "OBRORIO_BMD_Schnittstelle.ade")
                                If LVT.SubItems(0).Text = "OK" Then
                                    LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                    LVT.SubItems(4).Text = "installiert"
                                End If
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                            'Fibu Schnittstelle RZL
                            If LVT.SubItems(1).Text = "Fibu Schnittstelle RZL" Then
                                LVT.SubItems(0).Text = ZipEntpacken(Hauptmaske.T_ZielPfad02.Text & "\TEMP_DOWNLOAD\OBRORIO_RZL_Schnittstelle.zip", Hauptmaske.T_ZielPfad02.Text, "OBRORIO_RZL_Schnittstelle.ade")
                                If LVT.SubItems(0).Text = "OK" Then
                                    LVT.SubItems(2).Text = LVT.SubItems(3).Text
                                    LVT.SubItems(4).Text = "installiert"
                                End If
                                Hauptmaske.ProgressBar1.Value = 0
                            End If
                        End If
                        '------------------------------------------------------------------------------------------------------
                        If LVT.Checked = True And LVT.SubItems(0).Text = "Update" Then
                            ' Marking the row in Arbeit and removing its check before the download
                            ' starts keeps later passes and ProgrammOffenTrueFalse from treating
                            ' it as pending again; the completion handler changes in Arbeit to
                            ' FEHLER if the transfer fails.
                            LVT.SubItems(0).Text = "in Arbeit"                          'in Arbeit
                            LVT.Checked = False                                         'CheckMarkEntfernen

                            'Hauptprogramm
                            If LVT.SubItems(1).Text = "Hauptprogramm" Then
                                ' Each Download_Update_* call returns as soon as the asynchronous
                                ' transfer has begun; the file arrives later, and the progress
                                ' handler moves the row on.
                                Download_Update_Hauptprogramm()
                            End If
                            'Auftragsplanung
                            If LVT.SubItems(1).Text = "Auftragsplanung" Then
                                Download_Update_Auftragsplanung()
                            End If
                            'Datanorm
                            If LVT.SubItems(1).Text = "Datanorm" Then
                                Download_Update_Datanorm()
                            End If
                            'Seriendruck
                            If LVT.SubItems(1).Text = "Seriendruck" Then
                                Download_Update_Seriendruck()
                            End If
                            'Systemeinstellung
                            If LVT.SubItems(1).Text = "Systemeinstellung" Then
                                Download_Update_Systemeinstellung()
                            End If
                            'Fibu Schnittstelle BMD
                            If LVT.SubItems(1).Text = "Fibu Schnittstelle BMD" Then
                                Download_Update_FibuSchnittstelleBMD()
                            End If
                            'Fibu Schnittstelle RZL
                            If LVT.SubItems(1).Text = "Fibu Schnittstelle RZL" Then
                                Download_Update_FibuSchnittstelleRZL()
                            End If
                            ' ONLV
                            If LVT.SubItems(1).Text = "ONLV" Then
                                Download_Update_ONLV()
                            End If

                            ' SQL Sicherung Client
                            If LVT.SubItems(1).Text = "SQL Sicherung Client" Then
                                Download_Update_SQLSicherungClient()
                            End If
                            'TAPI ausgehend
                            If LVT.SubItems(1).Text = "TAPI ausgehend" Then
                                Download_Update_TAPIausgehend()
                            End If


                            ' Set for every row that reached this block, including one whose
                            ' caption matched none of the calls above, so Timer1 stays on.
                            DownloadGestartet = True
                            ' Leaving after one start keeps a second DownloadFileAsync from being
                            ' issued while the shared WebClient is busy, which WebClient refuses;
                            ' rows further down are started on later passes.
                            Exit For
                        End If
                    Next
                End With
                ' With nothing left to start, Timer1 is turned off and the update run ends.
                If DownloadGestartet = False Then .Timer1.Enabled = False
            End If


            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            'Neuinstallation
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            If .OP_Art01.Checked = True Then
                ' New installation follows the same timer pattern as the update branch, but it
                ' uses ListView1 and has no after-step, because files are saved directly under
                ' their final names in T_ZielPfad.
                .Timer1.Enabled = True
                Dim DownloadGestartet As Boolean = False

                With .ListView1
                    For Each LVT In .Items
                        ' Only checked rows still marked Download are started; the progress
                        ' handler later sets them to OK.
                        If LVT.Checked = True And LVT.SubItems(0).Text = "Download" Then
                            LVT.SubItems(0).Text = "in Arbeit"                          'in Arbeit
                            LVT.Checked = False                                         'CheckMarkEntfernen

                            'HAUPTPROGRAMM
                            If LVT.SubItems(1).Text = "Hauptprogramm" Then
                                ' These caption strings must match the texts in ListView1 exactly,
                                ' just as the progress handler's row indexes must match the list
                                ' order.
                                Download_Install_Hauptprogramm()
                            End If
                            'SPEICHER UNTER (EXPLORER UND OUTLOOK)
                            If LVT.SubItems(1).Text = "Speichern unter (Explorer und Outlook)" Then
                                Download_Install_SpeichernUnter()
                            End If
                            'AUTOMATISCHES UPDATE
                            If LVT.SubItems(1).Text = "Automatisches Update" Then
                                Download_Install_AutomatischesUpdate()
                            End If
                            'INTERNE KOMMUNIKATION
                            If LVT.SubItems(1).Text = "Interne Kommunikation" Then
                                Download_Install_InterneKommunikation()
                            End If
                            ' MICROSOFT ACCESS RUNTIME
                            If LVT.SubItems(1).Text = "Microsoft Runtime" Then
                                Download_Install_Runtime()
                            End If
                            ' MICROSOFT ACCESS RUNTIME SERVICE PACK 3
                            If LVT.SubItems(1).Text = "Microsoft Runtime Service Pack 3" Then
                                Download_Install_RuntimeSP3()
                            End If
                            ' MICROSOFT SQL SERVER 2014
                            If LVT.SubItems(1).Text = "Microsoft SQLServer 2014 Standard 64Bit" Then
                                Download_Install_MicrosoftSQLServer()
                            End If
                            ' MICROSOFT SQL SERVER 2014
                            If LVT.SubItems(1).Text = "Microsoft SQLServer 2014 Express 64Bit" Then
                                Download_Install_MicrosoftSQLServerExpress()
                            End If
                            ' As in the update branch, one start per pass; PruefeDownloadOK calls
                            ' back in after the file is complete.
                            DownloadGestartet = True
                            Exit For
                        End If
                    Next
                End With
                ' Ends the run once no checked Download row remains.
                If DownloadGestartet = False Then .Timer1.Enabled = False
            End If
        End With
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'alle Updates
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Download_Update_Hauptprogramm()
        ' Same recipe as every Download_Update_* method: make sure TEMP_DOWNLOAD exists under the
        ' program folder and read the offered version from column 3 of a fixed ListView2 row. Then
        ' write the tag the progress and completion handlers match on, show the file name, and
        ' start the asynchronous download.
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            ' CreateDirectory would also succeed on an existing folder; the Exists test only skips
            ' the call.
            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If


            Dateiname = "OBRORIO.zip"
            ' Row 0 must be the Hauptprogramm row; the progress handler uses the same index when
            ' this tag reaches 100 percent.
            VersionName = .ListView2.Items(0).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateHauptprogramm"

            .T_Info.Text = "Hauptprogramm Update wird heruntergeladen"

            ' The server path is the product folder, then the version text, then the file name, so
            ' an empty version cell gives a path with an empty segment.
            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Hauptprogramm/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                ' Saved as TEMP_DOWNLOAD\OBRORIO.zip, the exact path the unpack step in
                ' Download_Install_Update opens; changing either name alone breaks the hand-off.
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With

        End With

    End Sub

    Public Sub Download_Update_Auftragsplanung()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String


            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If

            Dateiname = "OBRORIO_Terminplanung01.zip"
            ' Row 1, matching the UpdateAuftragsplanung index in the progress handler; this zip
            ' name must equal the one the unpack step opens.
            VersionName = .ListView2.Items(1).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateAuftragsplanung"

            .T_Info.Text = "Auftragsplanung Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Auftragsplanung/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With

        End With

    End Sub

    Public Sub Download_Update_Datanorm()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String


            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If

            Dateiname = "OBRORIODatanorm.zip"
            ' Row 2, paired with index 2 for UpdateDatanorm in the progress handler.
            VersionName = .ListView2.Items(2).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateDatanorm"

            .T_Info.Text = "Datanorm Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Datanorm/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With

        End With

    End Sub

    Public Sub Download_Update_Seriendruck()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String


            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If

            Dateiname = "OBRORIOSeriendruck.zip"
            ' Row 3, paired with index 3 for UpdateSeriendruck in the progress handler.
            VersionName = .ListView2.Items(3).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateSeriendruck"

            .T_Info.Text = "Seriendruck Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Seriendruck/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With

        End With

    End Sub

    Public Sub Download_Update_Systemeinstellung()
        With Hauptmaske

            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String


            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If


            Dateiname = "OBRORIO_Systemeinstellung.zip"
            ' Row 4, paired with index 4 for UpdateSystemeinstellung in the progress handler.
            VersionName = .ListView2.Items(4).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateSystemeinstellung"

            .T_Info.Text = "Systemeinstellung Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Systemeinstellung/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With

    End Sub

    Public Sub Download_Update_FibuSchnittstelleBMD()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String


            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If


            Dateiname = "OBRORIO_BMD_Schnittstelle.zip"
            ' Row 5; the tag UpdateSchnittstelleBMD differs from the row caption Fibu
            ' Schnittstelle BMD, and the two are matched in different places, so both spellings
            ' have to stay as they are.
            VersionName = .ListView2.Items(5).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateSchnittstelleBMD"

            .T_Info.Text = "Fibu Schnittstelle BMD Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Schnittstelle_BMD/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With

    End Sub

    Public Sub Download_Update_FibuSchnittstelleRZL()
        With Hauptmaske

            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If

            Dateiname = "OBRORIO_RZL_Schnittstelle.zip"
            ' Row 6, paired with index 6 for UpdateSchnittstelleRZL in the progress handler.
            VersionName = .ListView2.Items(6).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateSchnittstelleRZL"

            .T_Info.Text = "Fibu Schnittstelle RZL Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Schnittstelle_RZL/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With

    End Sub

    Public Sub Download_Update_ONLV()
        With Hauptmaske

            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If

            ' This package is an exe rather than a zip, which is why the progress handler gives
            ' its row kopieren and the dispatcher copies it under this same name.
            Dateiname = "OBRORIO.ONLV.exe"
            VersionName = .ListView2.Items(7).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateONLV"

            .T_Info.Text = "ONLV Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_ONLV/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With

    End Sub

    ' SQL Sicherung Client
    Public Sub Download_Update_SQLSicherungClient()
        With Hauptmaske

            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If

            Dateiname = "OBRORIO.SQLSicherung.Client.exe"
            ' Row 8; this local file name must match the source path used in the kopieren step of
            ' the dispatcher.
            VersionName = .ListView2.Items(8).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateSQLSicherungClient"

            .T_Info.Text = "SQL Sicherung Client Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_SQLSicherungClient/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With

    End Sub

    'TAPI ausgehend
    Public Sub Download_Update_TAPIausgehend()
        With Hauptmaske

            Dim VerzeichnisName As String = .T_ZielPfad02.Text & "\TEMP_DOWNLOAD"
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            If System.IO.Directory.Exists(VerzeichnisName) <> True Then
                System.IO.Directory.CreateDirectory(VerzeichnisName)
            Else
            End If

            Dateiname = "OBRORIO_TAPI.exe"
            ' Row 9, the last fixed index; the local name must match the source path of the TAPI
            ' ausgehend copy step.
            VersionName = .ListView2.Items(9).SubItems(3).Text

            .T_DateiDownloadArt.Text = "UpdateTAPIausgehend"

            .T_Info.Text = "TAPI ausgehend Update wird heruntergeladen"

            _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_TapiAusgehend/" & VersionName & "/" & Dateiname

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With

    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'alle Neuinstallationen
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Download_Install_Hauptprogramm()
        ' New-installation files are saved straight into T_ZielPfad without creating it; that
        ' folder is created by LizenzPruefenTrueFalse or VersionsInfo when neither path existed.
        ' Unlike the update methods, the version comes from column 2 of ListView1.
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            ' The local name carries a numbered prefix, 1 to 6 across the installer methods, while
            ' the server file is requested without it; the two server zip files further down get
            ' no prefix.
            Dateiname = "Schritt 1 OBRORIO_Setup.exe"

            .T_DateiDownloadArt.Text = "DownloadHauptprogramm"

            .T_Info.Text = "Hauptprogramm wird heruntergeladen"

            ' Row 0 of ListView1, the same index the progress handler sets to OK for this tag.
            VersionName = .ListView1.Items(0).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/Hauptprogramm/" & VersionName & "/" & "OBRORIO_Setup.exe"

            ' T_Datei shows the local name, which the progress handler puts into its status line.
            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    Public Sub Download_Install_SpeichernUnter()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            ' Step 2; the version is read from row 1 of ListView1, the row the progress handler
            ' marks OK for DownloadSpeichernUnter.
            Dateiname = "Schritt 2 OBRORIO.SaveAsSetup.msi"

            .T_DateiDownloadArt.Text = "DownloadSpeichernUnter"

            .T_Info.Text = "Speichern unter (Exploter und Outlook) wird heruntergeladen"

            VersionName = .ListView1.Items(1).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/SpeichernUnter/" & VersionName & "/" & "OBRORIO.SaveAsSetup.msi"

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    Public Sub Download_Install_AutomatischesUpdate()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            Dateiname = "Schritt 3 OBRORIO.ClientUpdateSetup.msi"

            .T_DateiDownloadArt.Text = "DownloadAutomatischesUpdate"

            .T_Info.Text = "Automatisches Update wird heruntergeladen"

            ' Row 2 of ListView1, paired with DownloadAutomatischesUpdate in the progress handler.
            VersionName = .ListView1.Items(2).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/AutomatischesUpdate/" & VersionName & "/" & "OBRORIO.ClientUpdateSetup.msi"

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    Public Sub Download_Install_InterneKommunikation()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            Dateiname = "Schritt 4 OBRORIO_Interne_Kommunikation_Setup.msi"

            .T_DateiDownloadArt.Text = "DownloadInterneKommunikation"

            .T_Info.Text = "Interne Kommunikation wird heruntergeladen"

            ' Row 3 of ListView1, paired with DownloadInterneKommunikation in the progress
            ' handler.
            VersionName = .ListView1.Items(3).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/InterneKommunikation/" & VersionName & "/" & "OBRORIO_Interne_Kommunikation_Setup.msi"

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    Public Sub Download_Install_Runtime()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            Dateiname = "Schritt 5 AccessRuntime2007.exe"

            .T_DateiDownloadArt.Text = "DownloadRuntime"

            .T_Info.Text = "Microsoft Runtime wird heruntergeladen"

            ' Row 4 of ListView1; the base runtime and its service pack share the same server
            ' folder but read their versions from different rows.
            VersionName = .ListView1.Items(4).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/Runtime/" & VersionName & "/" & "AccessRuntime2007.exe"

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    Public Sub Download_Install_RuntimeSP3()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            Dateiname = "Schritt 6 AccessRuntime2007ServicePack3.exe"

            .T_DateiDownloadArt.Text = "DownloadRuntimeServicePack3"

            .T_Info.Text = "Microsoft Runtime Service Pack 3 wird heruntergeladen"

            ' Fetched from the same Runtime folder as the base runtime, with its own version from
            ' row 5.
            VersionName = .ListView1.Items(5).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/Runtime/" & VersionName & "/" & "AccessRuntime2007ServicePack3.exe"

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    Public Sub Download_Install_MicrosoftSQLServer()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            ' Saved as a zip under the same name as on the server; nothing in this module unpacks
            ' it.
            Dateiname = "SQL2014DEU64.zip"

            .T_DateiDownloadArt.Text = "DownloadSQLSERVER2014Standard64bit"

            .T_Info.Text = "Microsoft SQLServer 2014 Standard 64Bit wird heruntergeladen"

            VersionName = .ListView1.Items(6).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/SQLServerRuntime/" & VersionName & "/" & "SQL2014DEU64.zip"

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    Public Sub Download_Install_MicrosoftSQLServerExpress()
        With Hauptmaske
            Dim VerzeichnisName As String = .T_ZielPfad.Text
            Dim Dateiname As String
            Dim _url As String
            Dim VersionName As String

            Dateiname = "SQL2014EXPRESSDEU64.zip"

            .T_DateiDownloadArt.Text = "DownloadSQLSERVER2014Express64bit"

            .T_Info.Text = "Microsoft SQLServer 2014 Express 64Bit wird heruntergeladen"

            VersionName = .ListView1.Items(6).SubItems(2).Text
            _url = "http://software-vendor.example/OBRORIO_SW_Release/SQLServerExpress/" & VersionName & "/" & "SQL2014EXPRESSDEU64.zip"

            .T_Datei.Text = Dateiname
            With MyWebClient
                .DownloadFileAsync(New Uri(_url), VerzeichnisName & "\" & Dateiname)
            End With
        End With
    End Sub

    ''' <summary>
    ''' Gate between one finished download and the next dispatch: it re-enters
    ''' Download_Install_Update only when the progress handler has written OK and the WebClient has
    ''' ended its operation.
    ''' </summary>
    Public Sub PruefeDownloadOK()
        With Hauptmaske
            ' The file is only closed once the download is no longer busy.
            If .T_DateiDownloadOK.Text = "OK" And Not MyWebClient.IsBusy Then
                ' Once the dispatch starts a new transfer, IsBusy stays True until that transfer
                ' ends, so the gate is shut even while T_DateiDownloadOK still reads OK from the
                ' previous file.
                Download_Install_Update()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Advances ProgressBar1 one step per call and wraps around, an activity indicator that needs
    ''' no byte counts.
    ''' </summary>
    Public Sub Fortschritt()
        ' DoEvents runs first, so the form processes pending messages and repaints between steps.
        System.Windows.Forms.Application.DoEvents()
        Try
            ' The counter runs 1, 2, and so on up to 100, then 0, then 1 again: at 100 it resets
            ' to 0, at 0 it jumps to 1, and otherwise it adds one.
            If ZaehlerWert <> 0 Then
                If ZaehlerWert = 100 Then
                    ZaehlerWert = 0
                Else
                    ZaehlerWert = ZaehlerWert + 1
                End If
            Else
                ZaehlerWert = 1
            End If
            With Hauptmaske
                ' Any failure while setting the bar, for example a Maximum below the counter, is
                ' swallowed, so the indicator never interrupts the caller.
                .ProgressBar1.Value = ZaehlerWert
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the license check, then a cascade of version-info lookups from most to least specific:
    ''' KEINESOFTWAREPFLEGE, then ABWEICHEND_PC for this computer, then ABWEICHEND, then STANDARD.
    ''' Each level writes the tag that VersionsInfo reads to pick its server file, and the first
    ''' level that downloads successfully ends the cascade. In every outcome Timer2 ends up off and
    ''' the bar full.
    ''' </summary>
    Public Sub LizenzPruefen()
        Dim Lizenz As String
        ' Returns OK, FEHLER or the empty string; only OK leads on to the version lookups.
        Lizenz = LizenzPruefenTrueFalse()
        With Hauptmaske
            If Lizenz = "OK" Then
                ' The tag is written before each VersionsInfo call because VersionsInfo reads it
                ' to choose the file; the order of these tests decides which file wins when
                ' several exist on the server.
                .T_DateiDownloadArt.Text = "KEINESOFTWAREPFLEGE"
                If VersionsInfo() = "OK" Then
                    .Timer2.Enabled = False
                    .ProgressBar1.Value = 100
                Else
                    .T_DateiDownloadArt.Text = "ABWEICHEND_PC"
                    If VersionsInfo() = "OK" Then
                        .Timer2.Enabled = False
                        .ProgressBar1.Value = 100
                    Else
                        .T_DateiDownloadArt.Text = "ABWEICHEND"
                        If VersionsInfo() = "OK" Then
                            .Timer2.Enabled = False
                            .ProgressBar1.Value = 100
                        Else
                            ' STANDARD is the last level; its result is not used, and the timer is
                            ' stopped either way.
                            .T_DateiDownloadArt.Text = "STANDARD"
                            If VersionsInfo() = "OK" Then
                            End If
                            .Timer2.Enabled = False
                            .ProgressBar1.Value = 100
                        End If
                    End If
                End If
            Else
                ' A failed or skipped license check goes straight to the end state without any
                ' version lookup.
                .Timer2.Enabled = False
                .ProgressBar1.Value = 100
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fetches the updater in two synchronous downloads into the Windows temp folder, then starts
    ''' the second file. The version folder comes from T_UpdateProgrammVersion, which
    ''' UpdateProgrammVersonPruefen fills only when the offered version differs from this program's,
    ''' so that check must run first. Only WebException is caught; an error from Process.Start
    ''' reaches the caller.
    ''' </summary>
    Public Sub DownloadProgrammUpdateStarten()
        Dim VerzeichnisName As String
        Dim _url As String
        Dim Dateiname As String
        Dim Updateversion As String = ""

        Try
            With Hauptmaske
                ' A fixed folder, independent of the program and target paths on the form.
                VerzeichnisName = "C:\Windows\Temp"

                '-----------------------------------------------------------------------------
                'runterladen von der einen Datei
                '-----------------------------------------------------------------------------
                Dateiname = "OBRORIO.Update.TEMP.exe"
                ' Reuses the version-check tag, which matches nothing in the progress handler;
                ' these synchronous downloads raise no progress events anyway.
                .T_DateiDownloadArt.Text = "UpdateProgrammVersionPruefen"

                .T_Info.Text = "Update Programm Download Center wird heruntergeladen"
                ' Timer2 stays on while the downloads run and is turned off at the end or in the
                ' error path.
                .Timer2.Enabled = True

                ' The server file OBRORIO.Update.exe is saved locally as OBRORIO.Update.TEMP.exe,
                ' the name set just above.
                _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Update/" & .T_UpdateProgrammVersion.Text & "/" & "OBRORIO.Update.exe"

                .T_Datei.Text = Dateiname
                With MyWebClient
                    ' DownloadFile blocks until the file is written or throws, so the second
                    ' download begins only after the first has succeeded.
                    .DownloadFile(New Uri(_url), VerzeichnisName & "\" & Dateiname)
                End With

                '-----------------------------------------------------------------------------
                'runterladen von der zweiten Datei
                '-----------------------------------------------------------------------------
                _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_Update/" & .T_UpdateProgrammVersion.Text & "/" & "OBRORIO.Update.Update.exe"
                Dateiname = "OBRORIO.Update.Update.exe"
                .T_Datei.Text = Dateiname
                With MyWebClient
                    ' Right after this, the second file is started with one argument string: the
                    ' full path of OBRORIO.Update.exe in this program's folder, a semicolon, the
                    ' license number and a closing semicolon, for example
                    ' "<Programmordner>\OBRORIO.Update.exe;1234;".
                    .DownloadFile(New Uri(_url), VerzeichnisName & "\" & Dateiname)
                End With

                'Exe nach dem Download aufrufen
                Process.Start(VerzeichnisName & "\" & Dateiname, My.Application.Info.DirectoryPath & "\OBRORIO.Update.exe" & ";" & .T_Lizenznummer.Text & ";")
                'Beim Start wird die Lizenznummer übergeben

                .Timer2.Enabled = False
                ' A full bar marks the end of the run, as in the error path below.
                .ProgressBar1.Value = 100

                .T_Info.Text = "Update Programm Download Center wurde heruntergeladen"

            End With

        Catch ex As WebException
            ' The message is shown first, then the form is put into the same end state as on
            ' success, with an error text.
            MsgBox(ex.Message)
            With Hauptmaske
                .Timer2.Enabled = False
                .ProgressBar1.Value = 100
                .T_Info.Text = "Fehler kein download möglich."
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Checks whether a newer updater version is offered. It deletes any earlier copy of the
    ''' version file, clears the status fields and, when a license number is present, downloads the
    ''' file synchronously. It reads the file through IniAuslesen and compares the result with this
    ''' program's ProductVersion. On a difference it stores the offered version, reshapes the start
    ''' panel and enables the acceptance controls.
    ''' </summary>
    Public Sub UpdateProgrammVersonPruefen()
        Dim VerzeichnisName As String
        Dim _url As String
        Dim Dateiname As String
        Dim Updateversion As String = ""

        Try
            With Hauptmaske
                VerzeichnisName = "C:\Windows\Temp"
                Dateiname = "ObroRioUpdateProgrammVersion.txt"
                ' Cleared first, so DownloadProgrammUpdateStarten never uses a version left over
                ' from an earlier check.
                .T_UpdateProgrammVersion.Text = ""

                ' The old file is removed first, so the existence test after the download only
                ' finds a file written by this run.
                If System.IO.File.Exists(VerzeichnisName & "\" & Dateiname) Then
                    My.Computer.FileSystem.DeleteFile(VerzeichnisName & "\" & Dateiname)
                End If

                ' All five status fields start empty for this check.
                .T_DateiDownloadOK.Text = ""
                .T_DateiDownloadOK_01.Text = ""
                .T_DateiDownloadOK_02.Text = ""
                .T_DateiDownloadOK_03.Text = ""
                .T_DateiDownloadOK_04.Text = ""

                .T_DateiDownloadArt.Text = "UpdateProgrammVersionPruefen"
                .T_Info.Text = "Update Programm wird überprüft."

                .Timer2.Enabled = True
                'wenn die Lizenz OK ist, dann zugriff auf die Textdatei im Internet
                '-----------------------------------------------------------------------------
                'runterladen der Textdatei
                '-----------------------------------------------------------------------------
                If .T_Lizenznummer.Text <> "" Then
                    ' The server file name is fixed; the license number is not part of this
                    ' request, it only has to be non-empty.
                    _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/UPDATE/" & "UpdateProgrammVersion.txt"

                    .T_Datei.Text = Dateiname
                    With MyWebClient
                        .DownloadFile(New Uri(_url), VerzeichnisName & "\" & Dateiname)
                    End With

                    If System.IO.File.Exists(VerzeichnisName & "\" & Dateiname) Then
                        ' IniAuslesen receives the file path and the section text, brackets
                        ' included.
                        Updateversion = IniAuslesen(VerzeichnisName & "\" & Dateiname, "[UpdateProgrammVersion]")
                        If Application.ProductVersion = Updateversion Then
                        Else
                            .Timer2.Enabled = False
                            .ProgressBar1.Value = 100
                            .T_Info.Text = "neue Version " & Updateversion & " Download Center wurde gefunden"
                            ' This is the value DownloadProgrammUpdateStarten puts into its server
                            ' path.
                            .T_UpdateProgrammVersion.Text = Updateversion
                            .T_StartInfo.Top = 5
                            .T_StartInfo.Height = 315
                            .PIC_Bild01.Top = 10
                            .KO_BedingungenLesen.Enabled = True
                            .KO_BedingungenAkzeptieren.Enabled = True
                            ' JA marks that an updater update is pending; this method sets it only
                            ' here.
                            .T_ProgrammDownloadUpdaten.Text = "JA"

                        End If
                    End If

                End If

            End With

        Catch ex As WebException
            ' A failed download ends the check with the bar full and an error text; unlike
            ' DownloadProgrammUpdateStarten no message box is shown, and T_UpdateProgrammVersion
            ' stays empty.
            With Hauptmaske
                .Timer2.Enabled = False
                .ProgressBar1.Value = 100
                .T_Info.Text = "Fehler kein download möglich."
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the license info file for the number in T_Lizenznummer and returns OK, FEHLER or
    ''' the empty string. Along the way it settles the download folder: T_ZielPfad02 when it exists,
    ''' otherwise T_ZielPfad, which is created if missing. That creation is what lets the
    ''' Download_Install_* methods save into T_ZielPfad without checking. Only WebException is
    ''' handled; other errors propagate.
    ''' </summary>
    Public Function LizenzPruefenTrueFalse()

        'wird die Lizenz überprüf und der Ort des Downoload anlegt/festgelegt
        Dim VerzeichnisName As String
        Dim _url As String
        Dim Dateiname As String


        Try
            ' The empty string is the result whenever no download is attempted.
            LizenzPruefenTrueFalse = ""

            With Hauptmaske

                If .T_Lizenznummer.Text <> "" Then
                Else
                    ' An empty field receives prompt text; from then on the field is non-empty, so
                    ' the download further down runs with whatever text the field holds.
                    .T_Lizenznummer.Text = "Lizenzschlüssel hier eingeben"
                End If

                ' The same folder choice as in VersionsInfo, so Lizenzinfo.txt lands in the
                ' installed program folder when it exists.
                If System.IO.Directory.Exists(.T_ZielPfad02.Text) = True Then
                    VerzeichnisName = .T_ZielPfad02.Text
                Else
                    If System.IO.Directory.Exists(.T_ZielPfad.Text) = True Then
                        VerzeichnisName = .T_ZielPfad.Text
                    Else
                        'Downloadverzeichnis anlegen
                        System.IO.Directory.CreateDirectory(.T_ZielPfad.Text)
                        VerzeichnisName = .T_ZielPfad.Text
                    End If
                End If


                ' All five status fields are cleared, so the per-level results of the later
                ' VersionsInfo calls start from empty.
                .T_DateiDownloadOK.Text = ""
                .T_DateiDownloadOK_01.Text = ""
                .T_DateiDownloadOK_02.Text = ""
                .T_DateiDownloadOK_03.Text = ""
                .T_DateiDownloadOK_04.Text = ""

                ' The LIZENZ tag lets the success and error paths below recognise that this check
                ' is still the current operation.
                .T_DateiDownloadArt.Text = "LIZENZ"
                .T_Info.Text = "Lizenznummer wird überprüft."

                ' Timer2 is switched on here; LizenzPruefen turns it off in every branch.
                .Timer2.Enabled = True

                '-----------------------------------------------------------------------------
                'runterladen der Textdatei
                '-----------------------------------------------------------------------------
                If .T_Lizenznummer.Text <> "" Then
                    ' The license number becomes part of the server file name, for example 1234
                    ' requests 1234_Lizenzinfo.txt, which is saved locally as Lizenzinfo.txt.
                    _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/LIZENZEN/" & .T_Lizenznummer.Text & "_Lizenzinfo.txt"
                    Dateiname = "Lizenzinfo.txt"

                    .T_Datei.Text = Dateiname
                    With MyWebClient
                        ' A file missing on the server makes DownloadFile throw a WebException,
                        ' which is how an unknown license number ends in FEHLER.
                        .DownloadFile(New Uri(_url), VerzeichnisName & "\" & Dateiname)
                    End With

                    If .T_DateiDownloadArt.Text = "LIZENZ" Then
                        .T_DateiDownloadOK.Text = "OK"
                    End If

                    ' OK is set only after the synchronous download has returned; an exception
                    ' from the call below still leaves the function without a result.
                    LizenzPruefenTrueFalse = "OK"

                    ' Called only after a successful download, so it runs with this run's
                    ' Lizenzinfo.txt in place.
                    LizenzinfoEinlesen()

                End If
            End With

        Catch ex As WebException
            With Hauptmaske
                ' The error marking and the start panel apply only while the tag is still LIZENZ.
                If .T_DateiDownloadArt.Text = "LIZENZ" Then
                    .T_DateiDownloadOK.Text = "FEHLER"
                    LizenzPruefenTrueFalse = "FEHLER"
                    ' The start info and picture are made visible so the failed check is shown on
                    ' the form.
                    .T_StartInfo.Visible = True
                    .PIC_Bild01.Visible = True
                End If
            End With
        End Try
    End Function

    ''' <summary>
    ''' Downloads the version-info file chosen by the current T_DateiDownloadArt tag and returns OK,
    ''' FEHLER, or the empty string when no license number is set. LizenzPruefen calls it up to four
    ''' times with different tags. Each tag has its own status field, _01 to _04, which is set to OK
    ''' or FEHLER, so the outcome of every level stays visible after the cascade.
    ''' </summary>
    Public Function VersionsInfo()
        Dim VerzeichnisName As String
        Dim _url As String = ""
        Dim Dateiname As String = ""

        ' Starts empty, so a blank license number returns the empty string, which LizenzPruefen
        ' treats like a failure and moves on to the next level.
        VersionsInfo = ""
        Try
            With Hauptmaske
                ' The same folder choice as in LizenzPruefenTrueFalse; every level saves as
                ' Versionsupdate_Info.txt in this one folder.
                If System.IO.Directory.Exists(.T_ZielPfad02.Text) = True Then
                    VerzeichnisName = .T_ZielPfad02.Text
                Else
                    If System.IO.Directory.Exists(.T_ZielPfad.Text) = True Then
                        VerzeichnisName = .T_ZielPfad.Text
                    Else
                        'Downloadverzeichnis anlegen
                        System.IO.Directory.CreateDirectory(.T_ZielPfad.Text)
                        VerzeichnisName = .T_ZielPfad.Text
                    End If
                End If

                If .T_Lizenznummer.Text <> "" Then
                    ' The tag selects the server path; only one of these four tests can match per
                    ' call.
                    If .T_DateiDownloadArt.Text = "KEINESOFTWAREPFLEGE" Then
                        _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/KEINESOFTWAREPFLEGE/" & .T_Lizenznummer.Text & "_Versionsupdate_Info.txt"
                        Dateiname = "Versionsupdate_Info.txt"
                    End If
                    If .T_DateiDownloadArt.Text = "ABWEICHEND_PC" Then
                        ' The computer-specific level adds the content of T_Computer to the name,
                        ' for example license 1234 on computer PC01 requests
                        ' 1234_PC01_Versionsupdate_Info.txt.
                        _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/ABWEICHEND/" & .T_Lizenznummer.Text & "_" & .T_Computer.Text & "_Versionsupdate_Info.txt"
                        Dateiname = "Versionsupdate_Info.txt"
                    End If
                    If .T_DateiDownloadArt.Text = "ABWEICHEND" Then
                        _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/ABWEICHEND/" & .T_Lizenznummer.Text & "_Versionsupdate_Info.txt"
                        Dateiname = "Versionsupdate_Info.txt"
                    End If
                    If .T_DateiDownloadArt.Text = "STANDARD" Then
                        ' The STANDARD file has no license number in its name, though this method
                        ' still requires the field to be non-empty.
                        _url = "http://software-vendor.example/OBRORIO_SW_UPDATE_Releases/OBRORIO_VERSIONEN/" & "Versionsupdate_Info.txt"
                        Dateiname = "Versionsupdate_Info.txt"
                    End If

                    .T_Datei.Text = Dateiname
                    With MyWebClient
                        ' Synchronous; a file missing on the server throws WebException, which is
                        ' how LizenzPruefen falls through to the next level.
                        .DownloadFile(New Uri(_url), VerzeichnisName & "\" & Dateiname)
                    End With
                    ' Set right after the file is saved; the per-tag status field below records
                    ' the same result.
                    VersionsInfo = "OK"

                    If .T_DateiDownloadArt.Text = "KEINESOFTWAREPFLEGE" Then .T_DateiDownloadOK_01.Text = "OK"
                    If .T_DateiDownloadArt.Text = "ABWEICHEND_PC" Then .T_DateiDownloadOK_02.Text = "OK"
                    If .T_DateiDownloadArt.Text = "ABWEICHEND" Then .T_DateiDownloadOK_03.Text = "OK"
                    If .T_DateiDownloadArt.Text = "STANDARD" Then .T_DateiDownloadOK_04.Text = "OK"

                End If

            End With
        Catch ex As WebException
            ' A failure sets only this tag's field to FEHLER, leaving the other levels' fields as
            ' they were.
            With Hauptmaske
                VersionsInfo = "FEHLER"
                If .T_DateiDownloadArt.Text = "KEINESOFTWAREPFLEGE" Then .T_DateiDownloadOK_01.Text = "FEHLER"
                If .T_DateiDownloadArt.Text = "ABWEICHEND_PC" Then .T_DateiDownloadOK_02.Text = "FEHLER"
                If .T_DateiDownloadArt.Text = "ABWEICHEND" Then .T_DateiDownloadOK_03.Text = "FEHLER"
                If .T_DateiDownloadArt.Text = "STANDARD" Then .T_DateiDownloadOK_04.Text = "FEHLER"
            End With
        End Try
    End Function

End Module
