Imports System.Net
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' What the tests share: the download server stand-in from stubs/, the window thread (the program's
''' default form instance is per thread), and the waiting and answering that a user does at the window.
''' </summary>
Friend Module Hilfe

    Private ServerOrdner As String
    Friend ServerPort As Integer

    ''' <summary>The form as the program's modules reach it: the default instance of this thread.</summary>
    Friend ReadOnly Property Maske As Global.OBRORIO.Update.Hauptmaske
        Get
            Return Global.OBRORIO.Update.My.MyProject.Forms.Hauptmaske
        End Get
    End Property

    Friend Function NeuerOrdner() As String
        ' The program joins paths with "\", which under Mono names a file beside the folder: each test
        ' folder gets a parent of its own to hold those.
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "obrorio-test-" & Guid.NewGuid().ToString("N"), "Ordner")
        Directory.CreateDirectory(Ordner)
        Return Ordner
    End Function

    ''' <summary>
    ''' Lays the server's folder anew from the sample files in stubs/, with [UpdateProgrammVersion]
    ''' set to Version (by default the program's own, which Application.ProductVersion gives it, so
    ''' that no newer download center is found), and starts the server once for the whole run. Returns
    ''' the folder.
    ''' </summary>
    Friend Function ServerDateien(Optional Version As String = Nothing) As String
        If ServerOrdner Is Nothing Then
            ServerOrdner = NeuerOrdner()
            Dim Frei As New Sockets.TcpListener(IPAddress.Loopback, 0)
            Frei.Start()
            ServerPort = CType(Frei.LocalEndpoint, IPEndPoint).Port
            Frei.Stop()
            Global.DownloadServer.DownloadServer.Start(ServerOrdner, ServerPort)
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & ServerPort)
        End If
        Directory.Delete(ServerOrdner, True)
        FileIO.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "server-files"), ServerOrdner)
        ServerDatei("OBRORIO_VERSIONEN/UPDATE/UpdateProgrammVersion.txt", "[UpdateProgrammVersion]", If(Version, GetType(Global.OBRORIO.Update.Hauptmaske).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion))
        Return ServerOrdner
    End Function

    ''' <summary>Writes a file under OBRORIO_SW_UPDATE_Releases on the server, one line a value.</summary>
    Friend Sub ServerDatei(Name As String, ParamArray Zeilen As String())
        Dim Datei As String = Path.Combine(ServerOrdner, "OBRORIO_SW_UPDATE_Releases", Name)
        Directory.CreateDirectory(Path.GetDirectoryName(Datei))
        File.WriteAllLines(Datei, Zeilen)
    End Sub

    Private ReadOnly Auftraege As New Concurrent.BlockingCollection(Of Action)
    Private FormThread As Thread

    ''' <summary>
    ''' Runs Test on the program's window thread, in a working folder of its own (the program writes
    ''' to "C:\..." names, plain file names under Mono), then closes the form. There is one such
    ''' thread for the whole run: Mono's WindowsFormsSynchronizationContext, through which the
    ''' downloads report back, posts to the first thread that made one.
    ''' </summary>
    Friend Sub AufFormThread(Test As Action)
        If FormThread Is Nothing Then
            FormThread = New Thread(
                Sub()
                    SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                    For Each Auftrag As Action In Auftraege.GetConsumingEnumerable()
                        Auftrag()
                    Next
                End Sub)
            FormThread.IsBackground = True
            FormThread.SetApartmentState(ApartmentState.STA)
            FormThread.Start()
        End If
        Dim Fehler As ExceptionDispatchInfo = Nothing
        Using Fertig As New ManualResetEventSlim()
            Auftraege.Add(
                Sub()
                    Try
                        Environment.CurrentDirectory = NeuerOrdner()
                        Test()
                    Catch ex As Exception
                        Fehler = ExceptionDispatchInfo.Capture(ex)
                    Finally
                        Global.OBRORIO.Update.My.MyProject.Forms.Hauptmaske = Nothing
                        Fertig.Set()
                    End Try
                End Sub)
            Fertig.Wait()
        End Using
        If Fehler IsNot Nothing Then Fehler.Throw()
    End Sub

    ''' <summary>Opens the window as the program does: Hauptmaske_Load runs against the server.</summary>
    Friend Sub Starten()
        Maske.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Points the form at a new folder for the mode given, as the start would, and returns it: the
    ''' update path in update mode, the download path in installation mode.
    ''' </summary>
    Friend Function Modus(Start As String) As String
        Dim Ordner As String = NeuerOrdner()
        With Maske
            .T_Start.Text = Start
            If Start = "Update" Then
                .T_ZielPfad02.Text = Ordner
                .T_ZielPfad.Text = Ordner & "_install"
            Else
                .T_ZielPfad.Text = Ordner
                .T_ZielPfad02.Text = Ordner & "_update"
            End If
        End With
        Return Ordner
    End Function

    ''' <summary>Types the key and presses "Lizenz prüfen".</summary>
    Friend Sub LizenzPruefen(Schluessel As String)
        Maske.T_Lizenznummer.Text = Schluessel
        Maske.B_LizenzPruefen.PerformClick()
    End Sub

    ''' <summary>
    ''' Begins behind the licence check, which the server stand-in always refuses (README): opens the
    ''' window, points it at a new folder for the mode given (with the installed versions given, in
    ''' update mode) and puts there what a passed check leaves (Freigeben). Returns the folder.
    ''' </summary>
    Friend Function HinterDerLizenzpruefung(Start As String, ParamArray Installiert As String()) As String
        Starten()
        Dim Ordner As String = Modus(Start)
        If Installiert.Length > 0 Then ComputerVersionen(Ordner, Installiert)
        Freigeben(Ordner, LizenzinfoZeilen("JA"))
        Return Ordner
    End Function

    ''' <summary>The test's own Lizenzinfo.txt, as the vendor's server would hand it out.</summary>
    Friend Function LizenzinfoZeilen(SQLServerRuntime As String) As String()
        Return {"[Lizenz]", "TEST-0001", "[Lizenziert]", "Testkunde", "[Softwarepflege]", "JA", "[Lizenzen]", "5", "[Kassa]", "1", "[LizenzenAPP]", "2",
                "[SQLServerRuntime]", SQLServerRuntime, "[SQLServerVersion]", "Microsoft SQLServer 2014 Standard 64Bit", "[SQLServerVersionNummer]", "12.0.6024"}
    End Function

    ''' <summary>
    ''' What a passed check leaves, then what StatusUpdate does after it, through the program's own
    ''' routines: Lizenzinfo.txt written into Ordner and read as the check reads it, the version file
    ''' fetched from the stand-in (the chain's last link, STANDARD), the lists filled and the view
    ''' chosen through its option button, which runs Art. By hand only what later steps read: the
    ''' terms boxes enabled and the start text hidden. "Lizenzprüfung" stays as the check left it.
    ''' </summary>
    Friend Sub Freigeben(Ordner As String, Lizenzinfo As String())
        File.WriteAllLines(Ordner & "\Lizenzinfo.txt", Lizenzinfo)
        LizenzinfoEinlesen()
        With Maske
            .T_DateiDownloadArt.Text = "STANDARD"
            Assert.Equal("OK", VersionsInfo())
            ListboxLoeschen()
            ListboxLoeschenInstall()
            .KO_BedingungenLesen.Enabled = True
            .KO_BedingungenAkzeptieren.Enabled = True
            .T_StartInfo.Visible = False
            ' Unchecked first, so that the option button that ListboxEinlesen checks runs Art.
            .OP_Art01.Checked = False
            .OP_Art02.Checked = False
            ListboxEinlesen()
            ListboxEinlesenInstall()
        End With
    End Sub

    ''' <summary>Writes the installed versions into the update path, as the installed program keeps them.</summary>
    Friend Sub ComputerVersionen(Ordner As String, ParamArray Zeilen As String())
        File.WriteAllLines(Ordner & "\Versionsupdate_Info_Computer.txt", Zeilen)
    End Sub

    ''' <summary>Pumps the window's messages until Bedingung holds, for Sekunden at the most.</summary>
    Friend Sub Warten(Bedingung As Func(Of Boolean), Optional Sekunden As Integer = 60)
        Dim Ende As Date = Date.Now.AddSeconds(Sekunden)
        Do Until Bedingung() OrElse Date.Now > Ende
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Assert.True(Bedingung(), "Zeit abgelaufen")
    End Sub

    ''' <summary>
    ''' Answers the next message boxes with Antwort, as a user clicks them away, and collects their
    ''' texts, until the form is closed. The answer comes from a timer of this thread, which the
    ''' message box's modal loop runs.
    ''' </summary>
    Friend Function MeldungenBeantworten(Antwort As DialogResult) As List(Of String)
        Dim Texte As New List(Of String)
        Dim Uhr As New Windows.Forms.Timer() With {.Interval = 100}
        AddHandler Uhr.Tick,
            Sub()
                For Each Meldung As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Meldung.GetType().Name.Contains("MessageBox") Then
                        Texte.Add(CStr(Meldung.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Meldung)))
                        Meldung.DialogResult = Antwort
                    End If
                Next
            End Sub
        AddHandler Maske.Disposed, Sub() Uhr.Dispose()
        Uhr.Start()
        Return Texte
    End Function
End Module
