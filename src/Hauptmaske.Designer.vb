<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Hauptmaske
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hauptmaske))
        Me.Spalte_1 = New System.Windows.Forms.ColumnHeader()
        Me.Spalte_2 = New System.Windows.Forms.ColumnHeader()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BE_Lizenznummer = New System.Windows.Forms.Label()
        Me.T_Lizenznummer = New System.Windows.Forms.TextBox()
        Me.BE_SoftwarePflege = New System.Windows.Forms.Label()
        Me.T_SoftwarePflege = New System.Windows.Forms.TextBox()
        Me.T_LizenGeprueft = New System.Windows.Forms.TextBox()
        Me.BE_LizenGeprueft = New System.Windows.Forms.Label()
        Me.T_LizenzName = New System.Windows.Forms.TextBox()
        Me.BE_LizenzName = New System.Windows.Forms.Label()
        Me.B_UpdateStarten = New System.Windows.Forms.Button()
        Me.txtInfo01 = New System.Windows.Forms.TextBox()
        Me.txtInfo02 = New System.Windows.Forms.TextBox()
        Me.txtInfo03 = New System.Windows.Forms.TextBox()
        Me.T_Info = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.B_LizenzPruefen = New System.Windows.Forms.Button()
        Me.T_Datei = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.T_DateiDownloadOK = New System.Windows.Forms.TextBox()
        Me.T_DateiDownloadOK_01 = New System.Windows.Forms.TextBox()
        Me.T_DateiDownloadOK_02 = New System.Windows.Forms.TextBox()
        Me.T_DateiDownloadArt = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.T_DateiDownloadOK_03 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.T_DateiDownloadOK_04 = New System.Windows.Forms.TextBox()
        Me.T_Computer = New System.Windows.Forms.TextBox()
        Me.T_UpdateInfo = New System.Windows.Forms.TextBox()
        Me.KO_BedingungenAkzeptieren = New System.Windows.Forms.CheckBox()
        Me.KO_BedingungenLesen = New System.Windows.Forms.CheckBox()
        Me.T_Allgemeine_Bedingungen = New System.Windows.Forms.TextBox()
        Me.OP_Art01 = New System.Windows.Forms.RadioButton()
        Me.OP_Art02 = New System.Windows.Forms.RadioButton()
        Me.OP_Art03 = New System.Windows.Forms.RadioButton()
        Me.BE_ZielPfad = New System.Windows.Forms.Label()
        Me.T_ZielPfad = New System.Windows.Forms.TextBox()
        Me.T_StartInfo = New System.Windows.Forms.TextBox()
        Me.B_ZielOrdner = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PIC_Bild01 = New System.Windows.Forms.PictureBox()
        Me.T_UpdateProgrammVersion = New System.Windows.Forms.TextBox()
        Me.T_Start = New System.Windows.Forms.TextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.OP_Art04 = New System.Windows.Forms.RadioButton()
        Me.T_Lizenzinfo = New System.Windows.Forms.TextBox()
        Me.T_ZielPfad02 = New System.Windows.Forms.TextBox()
        Me.BE_ZielPfad02 = New System.Windows.Forms.Label()
        Me.T_HauptsoftwareTrueFalse = New System.Windows.Forms.TextBox()
        Me.T_Lizenzinfo02 = New System.Windows.Forms.TextBox()
        Me.T_Lizenzinfo03 = New System.Windows.Forms.TextBox()
        Me.T_ProgrammDownloadUpdaten = New System.Windows.Forms.TextBox()
        Me.B_TEST = New System.Windows.Forms.Button()
        Me.B_Ordner = New System.Windows.Forms.Button()
        Me.T_InfoProgrammOffen = New System.Windows.Forms.TextBox()
        Me.T_InfoProgrammOffen02 = New System.Windows.Forms.TextBox()
        Me.T_InfoProgrammOffen03 = New System.Windows.Forms.TextBox()
        Me.OP_Art05 = New System.Windows.Forms.RadioButton()
        Me.BE_Beschriftung01 = New System.Windows.Forms.Label()
        Me.BE_Beschriftung02 = New System.Windows.Forms.Label()
        Me.BE_Beschriftung03 = New System.Windows.Forms.Label()
        Me.BE_Beschriftung04 = New System.Windows.Forms.Label()
        Me.BE_Beschriftung05 = New System.Windows.Forms.Label()
        Me.BE_Beschriftung06 = New System.Windows.Forms.Label()
        Me.T_Servername = New System.Windows.Forms.TextBox()
        Me.BE_Beschriftung07 = New System.Windows.Forms.Label()
        Me.BE_Beschriftung08 = New System.Windows.Forms.Label()
        Me.T_Anmeldename = New System.Windows.Forms.TextBox()
        Me.T_Kennwort = New System.Windows.Forms.TextBox()
        Me.B_DateiEintragen = New System.Windows.Forms.Button()
        Me.T_Datenbank = New System.Windows.Forms.TextBox()
        Me.BE_Beschriftung09 = New System.Windows.Forms.Label()
        Me.B_PasswortZeigenTrueFalse = New System.Windows.Forms.Button()
        Me.LL_ObroRioBeschreibung = New System.Windows.Forms.LinkLabel()
        Me.LL_SQLServerBeschreibung = New System.Windows.Forms.LinkLabel()
        CType(Me.PIC_Bild01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Spalte_1
        '
        Me.Spalte_1.Text = "UPDATE Programmversion"
        Me.Spalte_1.Width = 306
        '
        'Spalte_2
        '
        Me.Spalte_2.Text = "Programmversion aktuel"
        Me.Spalte_2.Width = 307
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListView2.Location = New System.Drawing.Point(12, 193)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(648, 71)
        Me.ListView2.TabIndex = 6
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Update"
        Me.ColumnHeader1.Width = 96
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Programm"
        Me.ColumnHeader2.Width = 197
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Version aktuell"
        Me.ColumnHeader3.Width = 99
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Version Update"
        Me.ColumnHeader4.Width = 101
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Status"
        Me.ColumnHeader5.Width = 85
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "gekauft"
        Me.ColumnHeader6.Width = 48
        '
        'BE_Lizenznummer
        '
        Me.BE_Lizenznummer.AutoSize = True
        Me.BE_Lizenznummer.Location = New System.Drawing.Point(12, 9)
        Me.BE_Lizenznummer.Name = "BE_Lizenznummer"
        Me.BE_Lizenznummer.Size = New System.Drawing.Size(37, 13)
        Me.BE_Lizenznummer.TabIndex = 7
        Me.BE_Lizenznummer.Text = "Lizenz"
        '
        'T_Lizenznummer
        '
        Me.T_Lizenznummer.BackColor = System.Drawing.Color.White
        Me.T_Lizenznummer.Location = New System.Drawing.Point(87, 6)
        Me.T_Lizenznummer.Name = "T_Lizenznummer"
        Me.T_Lizenznummer.Size = New System.Drawing.Size(164, 20)
        Me.T_Lizenznummer.TabIndex = 8
        '
        'BE_SoftwarePflege
        '
        Me.BE_SoftwarePflege.AutoSize = True
        Me.BE_SoftwarePflege.Location = New System.Drawing.Point(524, 9)
        Me.BE_SoftwarePflege.Name = "BE_SoftwarePflege"
        Me.BE_SoftwarePflege.Size = New System.Drawing.Size(78, 13)
        Me.BE_SoftwarePflege.TabIndex = 9
        Me.BE_SoftwarePflege.Text = "Softwarepflege"
        '
        'T_SoftwarePflege
        '
        Me.T_SoftwarePflege.BackColor = System.Drawing.SystemColors.Control
        Me.T_SoftwarePflege.Location = New System.Drawing.Point(608, 6)
        Me.T_SoftwarePflege.Name = "T_SoftwarePflege"
        Me.T_SoftwarePflege.ReadOnly = True
        Me.T_SoftwarePflege.Size = New System.Drawing.Size(54, 20)
        Me.T_SoftwarePflege.TabIndex = 10
        '
        'T_LizenGeprueft
        '
        Me.T_LizenGeprueft.BackColor = System.Drawing.SystemColors.Control
        Me.T_LizenGeprueft.Location = New System.Drawing.Point(457, 6)
        Me.T_LizenGeprueft.Name = "T_LizenGeprueft"
        Me.T_LizenGeprueft.ReadOnly = True
        Me.T_LizenGeprueft.Size = New System.Drawing.Size(62, 20)
        Me.T_LizenGeprueft.TabIndex = 12
        '
        'BE_LizenGeprueft
        '
        Me.BE_LizenGeprueft.AutoSize = True
        Me.BE_LizenGeprueft.Location = New System.Drawing.Point(379, 9)
        Me.BE_LizenGeprueft.Name = "BE_LizenGeprueft"
        Me.BE_LizenGeprueft.Size = New System.Drawing.Size(73, 13)
        Me.BE_LizenGeprueft.TabIndex = 11
        Me.BE_LizenGeprueft.Text = "Lizenzprüfung"
        '
        'T_LizenzName
        '
        Me.T_LizenzName.BackColor = System.Drawing.SystemColors.Control
        Me.T_LizenzName.Location = New System.Drawing.Point(87, 30)
        Me.T_LizenzName.Name = "T_LizenzName"
        Me.T_LizenzName.ReadOnly = True
        Me.T_LizenzName.Size = New System.Drawing.Size(432, 20)
        Me.T_LizenzName.TabIndex = 14
        '
        'BE_LizenzName
        '
        Me.BE_LizenzName.AutoSize = True
        Me.BE_LizenzName.Location = New System.Drawing.Point(12, 33)
        Me.BE_LizenzName.Name = "BE_LizenzName"
        Me.BE_LizenzName.Size = New System.Drawing.Size(69, 13)
        Me.BE_LizenzName.TabIndex = 13
        Me.BE_LizenzName.Text = "Lizenziert auf"
        '
        'B_UpdateStarten
        '
        Me.B_UpdateStarten.Enabled = False
        Me.B_UpdateStarten.Location = New System.Drawing.Point(550, 326)
        Me.B_UpdateStarten.Name = "B_UpdateStarten"
        Me.B_UpdateStarten.Size = New System.Drawing.Size(112, 23)
        Me.B_UpdateStarten.TabIndex = 15
        Me.B_UpdateStarten.Text = "Download starten"
        Me.B_UpdateStarten.UseVisualStyleBackColor = True
        '
        'txtInfo01
        '
        Me.txtInfo01.Location = New System.Drawing.Point(12, 586)
        Me.txtInfo01.Name = "txtInfo01"
        Me.txtInfo01.ReadOnly = True
        Me.txtInfo01.Size = New System.Drawing.Size(239, 20)
        Me.txtInfo01.TabIndex = 21
        '
        'txtInfo02
        '
        Me.txtInfo02.Location = New System.Drawing.Point(12, 612)
        Me.txtInfo02.Name = "txtInfo02"
        Me.txtInfo02.ReadOnly = True
        Me.txtInfo02.Size = New System.Drawing.Size(239, 20)
        Me.txtInfo02.TabIndex = 22
        '
        'txtInfo03
        '
        Me.txtInfo03.Location = New System.Drawing.Point(12, 638)
        Me.txtInfo03.Name = "txtInfo03"
        Me.txtInfo03.ReadOnly = True
        Me.txtInfo03.Size = New System.Drawing.Size(239, 20)
        Me.txtInfo03.TabIndex = 23
        '
        'T_Info
        '
        Me.T_Info.BackColor = System.Drawing.SystemColors.Control
        Me.T_Info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Info.Location = New System.Drawing.Point(12, 352)
        Me.T_Info.Multiline = True
        Me.T_Info.Name = "T_Info"
        Me.T_Info.ReadOnly = True
        Me.T_Info.Size = New System.Drawing.Size(650, 32)
        Me.T_Info.TabIndex = 25
        Me.T_Info.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Silver
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 386)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(650, 19)
        Me.ProgressBar1.TabIndex = 26
        '
        'B_LizenzPruefen
        '
        Me.B_LizenzPruefen.Location = New System.Drawing.Point(257, 4)
        Me.B_LizenzPruefen.Name = "B_LizenzPruefen"
        Me.B_LizenzPruefen.Size = New System.Drawing.Size(107, 23)
        Me.B_LizenzPruefen.TabIndex = 27
        Me.B_LizenzPruefen.Text = "Lizenz prüfen"
        Me.B_LizenzPruefen.UseVisualStyleBackColor = True
        '
        'T_Datei
        '
        Me.T_Datei.Location = New System.Drawing.Point(257, 638)
        Me.T_Datei.Name = "T_Datei"
        Me.T_Datei.ReadOnly = True
        Me.T_Datei.Size = New System.Drawing.Size(153, 20)
        Me.T_Datei.TabIndex = 28
        '
        'Timer1
        '
        Me.Timer1.Interval = 3600
        '
        'T_DateiDownloadOK
        '
        Me.T_DateiDownloadOK.Location = New System.Drawing.Point(587, 543)
        Me.T_DateiDownloadOK.Name = "T_DateiDownloadOK"
        Me.T_DateiDownloadOK.ReadOnly = True
        Me.T_DateiDownloadOK.Size = New System.Drawing.Size(75, 20)
        Me.T_DateiDownloadOK.TabIndex = 29
        '
        'T_DateiDownloadOK_01
        '
        Me.T_DateiDownloadOK_01.Location = New System.Drawing.Point(587, 568)
        Me.T_DateiDownloadOK_01.Name = "T_DateiDownloadOK_01"
        Me.T_DateiDownloadOK_01.ReadOnly = True
        Me.T_DateiDownloadOK_01.Size = New System.Drawing.Size(75, 20)
        Me.T_DateiDownloadOK_01.TabIndex = 30
        '
        'T_DateiDownloadOK_02
        '
        Me.T_DateiDownloadOK_02.Location = New System.Drawing.Point(587, 592)
        Me.T_DateiDownloadOK_02.Name = "T_DateiDownloadOK_02"
        Me.T_DateiDownloadOK_02.ReadOnly = True
        Me.T_DateiDownloadOK_02.Size = New System.Drawing.Size(75, 20)
        Me.T_DateiDownloadOK_02.TabIndex = 31
        '
        'T_DateiDownloadArt
        '
        Me.T_DateiDownloadArt.Location = New System.Drawing.Point(297, 559)
        Me.T_DateiDownloadArt.Name = "T_DateiDownloadArt"
        Me.T_DateiDownloadArt.ReadOnly = True
        Me.T_DateiDownloadArt.Size = New System.Drawing.Size(113, 20)
        Me.T_DateiDownloadArt.TabIndex = 32
        '
        'Timer2
        '
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(432, 548)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Lizenz"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(432, 573)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "KEINESOFTWAREPFLEGE"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(432, 597)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "ABWEICHEND_PC"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(432, 620)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "ABWEICHEND"
        '
        'T_DateiDownloadOK_03
        '
        Me.T_DateiDownloadOK_03.Location = New System.Drawing.Point(587, 615)
        Me.T_DateiDownloadOK_03.Name = "T_DateiDownloadOK_03"
        Me.T_DateiDownloadOK_03.ReadOnly = True
        Me.T_DateiDownloadOK_03.Size = New System.Drawing.Size(75, 20)
        Me.T_DateiDownloadOK_03.TabIndex = 36
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(432, 641)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "STANDARD"
        '
        'T_DateiDownloadOK_04
        '
        Me.T_DateiDownloadOK_04.Location = New System.Drawing.Point(587, 638)
        Me.T_DateiDownloadOK_04.Name = "T_DateiDownloadOK_04"
        Me.T_DateiDownloadOK_04.ReadOnly = True
        Me.T_DateiDownloadOK_04.Size = New System.Drawing.Size(75, 20)
        Me.T_DateiDownloadOK_04.TabIndex = 38
        '
        'T_Computer
        '
        Me.T_Computer.Location = New System.Drawing.Point(257, 586)
        Me.T_Computer.Name = "T_Computer"
        Me.T_Computer.ReadOnly = True
        Me.T_Computer.Size = New System.Drawing.Size(153, 20)
        Me.T_Computer.TabIndex = 40
        '
        'T_UpdateInfo
        '
        Me.T_UpdateInfo.BackColor = System.Drawing.SystemColors.Control
        Me.T_UpdateInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_UpdateInfo.Location = New System.Drawing.Point(527, 33)
        Me.T_UpdateInfo.Name = "T_UpdateInfo"
        Me.T_UpdateInfo.ReadOnly = True
        Me.T_UpdateInfo.Size = New System.Drawing.Size(135, 13)
        Me.T_UpdateInfo.TabIndex = 41
        '
        'KO_BedingungenAkzeptieren
        '
        Me.KO_BedingungenAkzeptieren.AutoSize = True
        Me.KO_BedingungenAkzeptieren.Enabled = False
        Me.KO_BedingungenAkzeptieren.Location = New System.Drawing.Point(195, 330)
        Me.KO_BedingungenAkzeptieren.Name = "KO_BedingungenAkzeptieren"
        Me.KO_BedingungenAkzeptieren.Size = New System.Drawing.Size(348, 17)
        Me.KO_BedingungenAkzeptieren.TabIndex = 42
        Me.KO_BedingungenAkzeptieren.Text = "Allgemeine Bedingungen für den kostenlosen Download akzeptieren"
        Me.KO_BedingungenAkzeptieren.UseVisualStyleBackColor = True
        '
        'KO_BedingungenLesen
        '
        Me.KO_BedingungenLesen.AutoSize = True
        Me.KO_BedingungenLesen.Enabled = False
        Me.KO_BedingungenLesen.Location = New System.Drawing.Point(12, 329)
        Me.KO_BedingungenLesen.Name = "KO_BedingungenLesen"
        Me.KO_BedingungenLesen.Size = New System.Drawing.Size(171, 17)
        Me.KO_BedingungenLesen.TabIndex = 43
        Me.KO_BedingungenLesen.Text = "Allgemeine Bedingungen lesen"
        Me.KO_BedingungenLesen.UseVisualStyleBackColor = True
        '
        'T_Allgemeine_Bedingungen
        '
        Me.T_Allgemeine_Bedingungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Allgemeine_Bedingungen.Location = New System.Drawing.Point(434, 518)
        Me.T_Allgemeine_Bedingungen.Multiline = True
        Me.T_Allgemeine_Bedingungen.Name = "T_Allgemeine_Bedingungen"
        Me.T_Allgemeine_Bedingungen.ReadOnly = True
        Me.T_Allgemeine_Bedingungen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T_Allgemeine_Bedingungen.Size = New System.Drawing.Size(135, 24)
        Me.T_Allgemeine_Bedingungen.TabIndex = 44
        Me.T_Allgemeine_Bedingungen.Visible = False
        '
        'OP_Art01
        '
        Me.OP_Art01.AutoSize = True
        Me.OP_Art01.Location = New System.Drawing.Point(15, 58)
        Me.OP_Art01.Name = "OP_Art01"
        Me.OP_Art01.Size = New System.Drawing.Size(115, 17)
        Me.OP_Art01.TabIndex = 45
        Me.OP_Art01.TabStop = True
        Me.OP_Art01.Text = "Installationsdateien"
        Me.OP_Art01.UseVisualStyleBackColor = True
        '
        'OP_Art02
        '
        Me.OP_Art02.AutoSize = True
        Me.OP_Art02.Location = New System.Drawing.Point(136, 58)
        Me.OP_Art02.Name = "OP_Art02"
        Me.OP_Art02.Size = New System.Drawing.Size(60, 17)
        Me.OP_Art02.TabIndex = 46
        Me.OP_Art02.TabStop = True
        Me.OP_Art02.Text = "Update"
        Me.OP_Art02.UseVisualStyleBackColor = True
        '
        'OP_Art03
        '
        Me.OP_Art03.AutoSize = True
        Me.OP_Art03.Location = New System.Drawing.Point(476, 58)
        Me.OP_Art03.Name = "OP_Art03"
        Me.OP_Art03.Size = New System.Drawing.Size(102, 17)
        Me.OP_Art03.TabIndex = 47
        Me.OP_Art03.TabStop = True
        Me.OP_Art03.Text = "Beschreibungen"
        Me.OP_Art03.UseVisualStyleBackColor = True
        '
        'BE_ZielPfad
        '
        Me.BE_ZielPfad.AutoSize = True
        Me.BE_ZielPfad.Location = New System.Drawing.Point(12, 83)
        Me.BE_ZielPfad.Name = "BE_ZielPfad"
        Me.BE_ZielPfad.Size = New System.Drawing.Size(80, 13)
        Me.BE_ZielPfad.TabIndex = 48
        Me.BE_ZielPfad.Text = "Download Pfad"
        '
        'T_ZielPfad
        '
        Me.T_ZielPfad.Location = New System.Drawing.Point(109, 80)
        Me.T_ZielPfad.Name = "T_ZielPfad"
        Me.T_ZielPfad.ReadOnly = True
        Me.T_ZielPfad.Size = New System.Drawing.Size(360, 20)
        Me.T_ZielPfad.TabIndex = 49
        '
        'T_StartInfo
        '
        Me.T_StartInfo.BackColor = System.Drawing.Color.White
        Me.T_StartInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_StartInfo.Location = New System.Drawing.Point(12, 513)
        Me.T_StartInfo.Multiline = True
        Me.T_StartInfo.Name = "T_StartInfo"
        Me.T_StartInfo.ReadOnly = True
        Me.T_StartInfo.Size = New System.Drawing.Size(118, 30)
        Me.T_StartInfo.TabIndex = 50
        Me.T_StartInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.T_StartInfo.Visible = False
        '
        'B_ZielOrdner
        '
        Me.B_ZielOrdner.Enabled = False
        Me.B_ZielOrdner.Location = New System.Drawing.Point(542, 78)
        Me.B_ZielOrdner.Name = "B_ZielOrdner"
        Me.B_ZielOrdner.Size = New System.Drawing.Size(118, 23)
        Me.B_ZielOrdner.TabIndex = 51
        Me.B_ZielOrdner.Text = "Zielordner auswählen"
        Me.B_ZielOrdner.UseVisualStyleBackColor = True
        '
        'PIC_Bild01
        '
        Me.PIC_Bild01.BackColor = System.Drawing.Color.White
        Me.PIC_Bild01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PIC_Bild01.Image = Global.OBRORIO.Update.My.Resources.Resources.M_CONNECT_Logo
        Me.PIC_Bild01.Location = New System.Drawing.Point(136, 513)
        Me.PIC_Bild01.Name = "PIC_Bild01"
        Me.PIC_Bild01.Size = New System.Drawing.Size(32, 30)
        Me.PIC_Bild01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PIC_Bild01.TabIndex = 52
        Me.PIC_Bild01.TabStop = False
        '
        'T_UpdateProgrammVersion
        '
        Me.T_UpdateProgrammVersion.Location = New System.Drawing.Point(363, 523)
        Me.T_UpdateProgrammVersion.Name = "T_UpdateProgrammVersion"
        Me.T_UpdateProgrammVersion.ReadOnly = True
        Me.T_UpdateProgrammVersion.Size = New System.Drawing.Size(47, 20)
        Me.T_UpdateProgrammVersion.TabIndex = 53
        '
        'T_Start
        '
        Me.T_Start.Location = New System.Drawing.Point(575, 520)
        Me.T_Start.Name = "T_Start"
        Me.T_Start.ReadOnly = True
        Me.T_Start.Size = New System.Drawing.Size(87, 20)
        Me.T_Start.TabIndex = 54
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader10, Me.ColumnHeader12})
        Me.ListView1.Location = New System.Drawing.Point(12, 104)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(648, 59)
        Me.ListView1.TabIndex = 55
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Download"
        Me.ColumnHeader7.Width = 96
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Programm"
        Me.ColumnHeader8.Width = 383
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Version"
        Me.ColumnHeader10.Width = 85
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "gekauft"
        Me.ColumnHeader12.Width = 62
        '
        'OP_Art04
        '
        Me.OP_Art04.AutoSize = True
        Me.OP_Art04.Location = New System.Drawing.Point(584, 58)
        Me.OP_Art04.Name = "OP_Art04"
        Me.OP_Art04.Size = New System.Drawing.Size(72, 17)
        Me.OP_Art04.TabIndex = 56
        Me.OP_Art04.TabStop = True
        Me.OP_Art04.Text = "Lizenzinfo"
        Me.OP_Art04.UseVisualStyleBackColor = True
        '
        'T_Lizenzinfo
        '
        Me.T_Lizenzinfo.BackColor = System.Drawing.Color.White
        Me.T_Lizenzinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Lizenzinfo.Location = New System.Drawing.Point(174, 513)
        Me.T_Lizenzinfo.Multiline = True
        Me.T_Lizenzinfo.Name = "T_Lizenzinfo"
        Me.T_Lizenzinfo.ReadOnly = True
        Me.T_Lizenzinfo.Size = New System.Drawing.Size(35, 30)
        Me.T_Lizenzinfo.TabIndex = 57
        Me.T_Lizenzinfo.Visible = False
        '
        'T_ZielPfad02
        '
        Me.T_ZielPfad02.Location = New System.Drawing.Point(109, 167)
        Me.T_ZielPfad02.Name = "T_ZielPfad02"
        Me.T_ZielPfad02.ReadOnly = True
        Me.T_ZielPfad02.Size = New System.Drawing.Size(360, 20)
        Me.T_ZielPfad02.TabIndex = 59
        '
        'BE_ZielPfad02
        '
        Me.BE_ZielPfad02.AutoSize = True
        Me.BE_ZielPfad02.Location = New System.Drawing.Point(14, 170)
        Me.BE_ZielPfad02.Name = "BE_ZielPfad02"
        Me.BE_ZielPfad02.Size = New System.Drawing.Size(67, 13)
        Me.BE_ZielPfad02.TabIndex = 58
        Me.BE_ZielPfad02.Text = "Update Pfad"
        '
        'T_HauptsoftwareTrueFalse
        '
        Me.T_HauptsoftwareTrueFalse.Location = New System.Drawing.Point(297, 523)
        Me.T_HauptsoftwareTrueFalse.Name = "T_HauptsoftwareTrueFalse"
        Me.T_HauptsoftwareTrueFalse.ReadOnly = True
        Me.T_HauptsoftwareTrueFalse.Size = New System.Drawing.Size(46, 20)
        Me.T_HauptsoftwareTrueFalse.TabIndex = 60
        '
        'T_Lizenzinfo02
        '
        Me.T_Lizenzinfo02.BackColor = System.Drawing.Color.White
        Me.T_Lizenzinfo02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Lizenzinfo02.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Lizenzinfo02.ForeColor = System.Drawing.Color.Black
        Me.T_Lizenzinfo02.Location = New System.Drawing.Point(215, 513)
        Me.T_Lizenzinfo02.Multiline = True
        Me.T_Lizenzinfo02.Name = "T_Lizenzinfo02"
        Me.T_Lizenzinfo02.ReadOnly = True
        Me.T_Lizenzinfo02.Size = New System.Drawing.Size(35, 30)
        Me.T_Lizenzinfo02.TabIndex = 61
        Me.T_Lizenzinfo02.Visible = False
        '
        'T_Lizenzinfo03
        '
        Me.T_Lizenzinfo03.BackColor = System.Drawing.Color.White
        Me.T_Lizenzinfo03.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_Lizenzinfo03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_Lizenzinfo03.ForeColor = System.Drawing.Color.Black
        Me.T_Lizenzinfo03.Location = New System.Drawing.Point(256, 513)
        Me.T_Lizenzinfo03.Multiline = True
        Me.T_Lizenzinfo03.Name = "T_Lizenzinfo03"
        Me.T_Lizenzinfo03.ReadOnly = True
        Me.T_Lizenzinfo03.Size = New System.Drawing.Size(35, 30)
        Me.T_Lizenzinfo03.TabIndex = 62
        Me.T_Lizenzinfo03.Visible = False
        '
        'T_ProgrammDownloadUpdaten
        '
        Me.T_ProgrammDownloadUpdaten.Location = New System.Drawing.Point(290, 612)
        Me.T_ProgrammDownloadUpdaten.Name = "T_ProgrammDownloadUpdaten"
        Me.T_ProgrammDownloadUpdaten.ReadOnly = True
        Me.T_ProgrammDownloadUpdaten.Size = New System.Drawing.Size(120, 20)
        Me.T_ProgrammDownloadUpdaten.TabIndex = 63
        '
        'B_TEST
        '
        Me.B_TEST.Location = New System.Drawing.Point(215, 552)
        Me.B_TEST.Name = "B_TEST"
        Me.B_TEST.Size = New System.Drawing.Size(55, 23)
        Me.B_TEST.TabIndex = 64
        Me.B_TEST.Text = "TEST"
        Me.B_TEST.UseVisualStyleBackColor = True
        '
        'B_Ordner
        '
        Me.B_Ordner.Location = New System.Drawing.Point(475, 78)
        Me.B_Ordner.Name = "B_Ordner"
        Me.B_Ordner.Size = New System.Drawing.Size(61, 23)
        Me.B_Ordner.TabIndex = 65
        Me.B_Ordner.Text = "Ordner"
        Me.B_Ordner.UseVisualStyleBackColor = True
        '
        'T_InfoProgrammOffen
        '
        Me.T_InfoProgrammOffen.BackColor = System.Drawing.Color.White
        Me.T_InfoProgrammOffen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_InfoProgrammOffen.Location = New System.Drawing.Point(12, 550)
        Me.T_InfoProgrammOffen.Multiline = True
        Me.T_InfoProgrammOffen.Name = "T_InfoProgrammOffen"
        Me.T_InfoProgrammOffen.ReadOnly = True
        Me.T_InfoProgrammOffen.Size = New System.Drawing.Size(118, 26)
        Me.T_InfoProgrammOffen.TabIndex = 66
        Me.T_InfoProgrammOffen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.T_InfoProgrammOffen.Visible = False
        '
        'T_InfoProgrammOffen02
        '
        Me.T_InfoProgrammOffen02.BackColor = System.Drawing.Color.White
        Me.T_InfoProgrammOffen02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_InfoProgrammOffen02.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_InfoProgrammOffen02.ForeColor = System.Drawing.Color.Black
        Me.T_InfoProgrammOffen02.Location = New System.Drawing.Point(136, 550)
        Me.T_InfoProgrammOffen02.Multiline = True
        Me.T_InfoProgrammOffen02.Name = "T_InfoProgrammOffen02"
        Me.T_InfoProgrammOffen02.ReadOnly = True
        Me.T_InfoProgrammOffen02.Size = New System.Drawing.Size(32, 25)
        Me.T_InfoProgrammOffen02.TabIndex = 67
        Me.T_InfoProgrammOffen02.Visible = False
        '
        'T_InfoProgrammOffen03
        '
        Me.T_InfoProgrammOffen03.BackColor = System.Drawing.Color.White
        Me.T_InfoProgrammOffen03.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.T_InfoProgrammOffen03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T_InfoProgrammOffen03.ForeColor = System.Drawing.Color.Black
        Me.T_InfoProgrammOffen03.Location = New System.Drawing.Point(174, 550)
        Me.T_InfoProgrammOffen03.Multiline = True
        Me.T_InfoProgrammOffen03.Name = "T_InfoProgrammOffen03"
        Me.T_InfoProgrammOffen03.ReadOnly = True
        Me.T_InfoProgrammOffen03.Size = New System.Drawing.Size(32, 26)
        Me.T_InfoProgrammOffen03.TabIndex = 68
        Me.T_InfoProgrammOffen03.Visible = False
        '
        'OP_Art05
        '
        Me.OP_Art05.AutoSize = True
        Me.OP_Art05.Location = New System.Drawing.Point(210, 58)
        Me.OP_Art05.Name = "OP_Art05"
        Me.OP_Art05.Size = New System.Drawing.Size(129, 17)
        Me.OP_Art05.TabIndex = 69
        Me.OP_Art05.TabStop = True
        Me.OP_Art05.Text = "Verbindung mit Server"
        Me.OP_Art05.UseVisualStyleBackColor = True
        '
        'BE_Beschriftung01
        '
        Me.BE_Beschriftung01.AutoSize = True
        Me.BE_Beschriftung01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BE_Beschriftung01.Location = New System.Drawing.Point(9, 278)
        Me.BE_Beschriftung01.Name = "BE_Beschriftung01"
        Me.BE_Beschriftung01.Size = New System.Drawing.Size(113, 20)
        Me.BE_Beschriftung01.TabIndex = 70
        Me.BE_Beschriftung01.Text = "SQL SERVER"
        Me.BE_Beschriftung01.Visible = False
        '
        'BE_Beschriftung02
        '
        Me.BE_Beschriftung02.AutoSize = True
        Me.BE_Beschriftung02.Location = New System.Drawing.Point(131, 278)
        Me.BE_Beschriftung02.Name = "BE_Beschriftung02"
        Me.BE_Beschriftung02.Size = New System.Drawing.Size(52, 13)
        Me.BE_Beschriftung02.TabIndex = 71
        Me.BE_Beschriftung02.Text = "Servertyp"
        Me.BE_Beschriftung02.Visible = False
        '
        'BE_Beschriftung03
        '
        Me.BE_Beschriftung03.AutoSize = True
        Me.BE_Beschriftung03.Location = New System.Drawing.Point(192, 278)
        Me.BE_Beschriftung03.Name = "BE_Beschriftung03"
        Me.BE_Beschriftung03.Size = New System.Drawing.Size(64, 13)
        Me.BE_Beschriftung03.TabIndex = 72
        Me.BE_Beschriftung03.Text = "Servername"
        Me.BE_Beschriftung03.Visible = False
        '
        'BE_Beschriftung04
        '
        Me.BE_Beschriftung04.AutoSize = True
        Me.BE_Beschriftung04.Location = New System.Drawing.Point(262, 278)
        Me.BE_Beschriftung04.Name = "BE_Beschriftung04"
        Me.BE_Beschriftung04.Size = New System.Drawing.Size(85, 13)
        Me.BE_Beschriftung04.TabIndex = 74
        Me.BE_Beschriftung04.Text = "Authentifizierung"
        Me.BE_Beschriftung04.Visible = False
        '
        'BE_Beschriftung05
        '
        Me.BE_Beschriftung05.AutoSize = True
        Me.BE_Beschriftung05.Location = New System.Drawing.Point(360, 278)
        Me.BE_Beschriftung05.Name = "BE_Beschriftung05"
        Me.BE_Beschriftung05.Size = New System.Drawing.Size(74, 13)
        Me.BE_Beschriftung05.TabIndex = 75
        Me.BE_Beschriftung05.Text = "Anmeldename"
        Me.BE_Beschriftung05.Visible = False
        '
        'BE_Beschriftung06
        '
        Me.BE_Beschriftung06.AutoSize = True
        Me.BE_Beschriftung06.Location = New System.Drawing.Point(440, 278)
        Me.BE_Beschriftung06.Name = "BE_Beschriftung06"
        Me.BE_Beschriftung06.Size = New System.Drawing.Size(52, 13)
        Me.BE_Beschriftung06.TabIndex = 76
        Me.BE_Beschriftung06.Text = "Kennwort"
        Me.BE_Beschriftung06.Visible = False
        '
        'T_Servername
        '
        Me.T_Servername.BackColor = System.Drawing.Color.White
        Me.T_Servername.Location = New System.Drawing.Point(162, 300)
        Me.T_Servername.Name = "T_Servername"
        Me.T_Servername.Size = New System.Drawing.Size(21, 20)
        Me.T_Servername.TabIndex = 77
        Me.T_Servername.Visible = False
        '
        'BE_Beschriftung07
        '
        Me.BE_Beschriftung07.AutoSize = True
        Me.BE_Beschriftung07.Location = New System.Drawing.Point(498, 278)
        Me.BE_Beschriftung07.Name = "BE_Beschriftung07"
        Me.BE_Beschriftung07.Size = New System.Drawing.Size(88, 13)
        Me.BE_Beschriftung07.TabIndex = 78
        Me.BE_Beschriftung07.Text = "Datenbankmodul"
        Me.BE_Beschriftung07.Visible = False
        '
        'BE_Beschriftung08
        '
        Me.BE_Beschriftung08.AutoSize = True
        Me.BE_Beschriftung08.Location = New System.Drawing.Point(14, 303)
        Me.BE_Beschriftung08.Name = "BE_Beschriftung08"
        Me.BE_Beschriftung08.Size = New System.Drawing.Size(143, 13)
        Me.BE_Beschriftung08.TabIndex = 79
        Me.BE_Beschriftung08.Text = "SQL Server-Authentifizierung"
        Me.BE_Beschriftung08.Visible = False
        '
        'T_Anmeldename
        '
        Me.T_Anmeldename.BackColor = System.Drawing.Color.White
        Me.T_Anmeldename.Location = New System.Drawing.Point(186, 300)
        Me.T_Anmeldename.Name = "T_Anmeldename"
        Me.T_Anmeldename.Size = New System.Drawing.Size(23, 20)
        Me.T_Anmeldename.TabIndex = 78
        Me.T_Anmeldename.Visible = False
        '
        'T_Kennwort
        '
        Me.T_Kennwort.BackColor = System.Drawing.Color.White
        Me.T_Kennwort.Location = New System.Drawing.Point(215, 300)
        Me.T_Kennwort.Name = "T_Kennwort"
        Me.T_Kennwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_Kennwort.Size = New System.Drawing.Size(20, 20)
        Me.T_Kennwort.TabIndex = 79
        Me.T_Kennwort.Visible = False
        '
        'B_DateiEintragen
        '
        Me.B_DateiEintragen.Location = New System.Drawing.Point(460, 298)
        Me.B_DateiEintragen.Name = "B_DateiEintragen"
        Me.B_DateiEintragen.Size = New System.Drawing.Size(200, 23)
        Me.B_DateiEintragen.TabIndex = 82
        Me.B_DateiEintragen.Text = "in Database.ini eintragen"
        Me.B_DateiEintragen.UseVisualStyleBackColor = True
        Me.B_DateiEintragen.Visible = False
        '
        'T_Datenbank
        '
        Me.T_Datenbank.BackColor = System.Drawing.Color.White
        Me.T_Datenbank.Location = New System.Drawing.Point(240, 300)
        Me.T_Datenbank.Name = "T_Datenbank"
        Me.T_Datenbank.Size = New System.Drawing.Size(30, 20)
        Me.T_Datenbank.TabIndex = 80
        Me.T_Datenbank.Visible = False
        '
        'BE_Beschriftung09
        '
        Me.BE_Beschriftung09.AutoSize = True
        Me.BE_Beschriftung09.Location = New System.Drawing.Point(592, 278)
        Me.BE_Beschriftung09.Name = "BE_Beschriftung09"
        Me.BE_Beschriftung09.Size = New System.Drawing.Size(60, 13)
        Me.BE_Beschriftung09.TabIndex = 84
        Me.BE_Beschriftung09.Text = "Datenbank"
        Me.BE_Beschriftung09.Visible = False
        '
        'B_PasswortZeigenTrueFalse
        '
        Me.B_PasswortZeigenTrueFalse.Location = New System.Drawing.Point(319, 298)
        Me.B_PasswortZeigenTrueFalse.Name = "B_PasswortZeigenTrueFalse"
        Me.B_PasswortZeigenTrueFalse.Size = New System.Drawing.Size(135, 23)
        Me.B_PasswortZeigenTrueFalse.TabIndex = 85
        Me.B_PasswortZeigenTrueFalse.Text = "Passwort sichtbar"
        Me.B_PasswortZeigenTrueFalse.UseVisualStyleBackColor = True
        Me.B_PasswortZeigenTrueFalse.Visible = False
        '
        'LL_ObroRioBeschreibung
        '
        Me.LL_ObroRioBeschreibung.ActiveLinkColor = System.Drawing.Color.Blue
        Me.LL_ObroRioBeschreibung.AutoSize = True
        Me.LL_ObroRioBeschreibung.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LL_ObroRioBeschreibung.Location = New System.Drawing.Point(169, 423)
        Me.LL_ObroRioBeschreibung.Name = "LL_ObroRioBeschreibung"
        Me.LL_ObroRioBeschreibung.Size = New System.Drawing.Size(342, 24)
        Me.LL_ObroRioBeschreibung.TabIndex = 86
        Me.LL_ObroRioBeschreibung.TabStop = True
        Me.LL_ObroRioBeschreibung.Text = "Installationsbeschreibung M.CONNECT"
        Me.LL_ObroRioBeschreibung.Visible = False
        '
        'LL_SQLServerBeschreibung
        '
        Me.LL_SQLServerBeschreibung.AutoSize = True
        Me.LL_SQLServerBeschreibung.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LL_SQLServerBeschreibung.Location = New System.Drawing.Point(169, 464)
        Me.LL_SQLServerBeschreibung.Name = "LL_SQLServerBeschreibung"
        Me.LL_SQLServerBeschreibung.Size = New System.Drawing.Size(347, 24)
        Me.LL_SQLServerBeschreibung.TabIndex = 87
        Me.LL_SQLServerBeschreibung.TabStop = True
        Me.LL_SQLServerBeschreibung.Tag = ""
        Me.LL_SQLServerBeschreibung.Text = "Installationsbeschreibung SQL-SERVER"
        Me.LL_SQLServerBeschreibung.Visible = False
        '
        'Hauptmaske
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 670)
        Me.Controls.Add(Me.LL_SQLServerBeschreibung)
        Me.Controls.Add(Me.LL_ObroRioBeschreibung)
        Me.Controls.Add(Me.B_PasswortZeigenTrueFalse)
        Me.Controls.Add(Me.BE_Beschriftung09)
        Me.Controls.Add(Me.T_Datenbank)
        Me.Controls.Add(Me.B_DateiEintragen)
        Me.Controls.Add(Me.T_Kennwort)
        Me.Controls.Add(Me.T_Anmeldename)
        Me.Controls.Add(Me.BE_Beschriftung08)
        Me.Controls.Add(Me.BE_Beschriftung07)
        Me.Controls.Add(Me.T_Servername)
        Me.Controls.Add(Me.BE_Beschriftung06)
        Me.Controls.Add(Me.BE_Beschriftung05)
        Me.Controls.Add(Me.BE_Beschriftung04)
        Me.Controls.Add(Me.BE_Beschriftung03)
        Me.Controls.Add(Me.BE_Beschriftung02)
        Me.Controls.Add(Me.BE_Beschriftung01)
        Me.Controls.Add(Me.T_InfoProgrammOffen03)
        Me.Controls.Add(Me.T_InfoProgrammOffen02)
        Me.Controls.Add(Me.B_TEST)
        Me.Controls.Add(Me.T_ProgrammDownloadUpdaten)
        Me.Controls.Add(Me.T_Lizenzinfo03)
        Me.Controls.Add(Me.T_Lizenzinfo02)
        Me.Controls.Add(Me.T_HauptsoftwareTrueFalse)
        Me.Controls.Add(Me.T_Lizenzinfo)
        Me.Controls.Add(Me.T_Start)
        Me.Controls.Add(Me.T_UpdateProgrammVersion)
        Me.Controls.Add(Me.PIC_Bild01)
        Me.Controls.Add(Me.T_StartInfo)
        Me.Controls.Add(Me.T_Allgemeine_Bedingungen)
        Me.Controls.Add(Me.KO_BedingungenLesen)
        Me.Controls.Add(Me.KO_BedingungenAkzeptieren)
        Me.Controls.Add(Me.T_UpdateInfo)
        Me.Controls.Add(Me.T_Computer)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.T_DateiDownloadOK_04)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.T_DateiDownloadOK_03)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.T_DateiDownloadArt)
        Me.Controls.Add(Me.T_DateiDownloadOK_02)
        Me.Controls.Add(Me.T_DateiDownloadOK_01)
        Me.Controls.Add(Me.T_DateiDownloadOK)
        Me.Controls.Add(Me.T_Datei)
        Me.Controls.Add(Me.B_LizenzPruefen)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.T_Info)
        Me.Controls.Add(Me.txtInfo03)
        Me.Controls.Add(Me.txtInfo02)
        Me.Controls.Add(Me.txtInfo01)
        Me.Controls.Add(Me.B_UpdateStarten)
        Me.Controls.Add(Me.T_LizenzName)
        Me.Controls.Add(Me.BE_LizenzName)
        Me.Controls.Add(Me.T_LizenGeprueft)
        Me.Controls.Add(Me.BE_LizenGeprueft)
        Me.Controls.Add(Me.T_SoftwarePflege)
        Me.Controls.Add(Me.BE_SoftwarePflege)
        Me.Controls.Add(Me.T_Lizenznummer)
        Me.Controls.Add(Me.BE_Lizenznummer)
        Me.Controls.Add(Me.OP_Art03)
        Me.Controls.Add(Me.OP_Art02)
        Me.Controls.Add(Me.OP_Art01)
        Me.Controls.Add(Me.T_ZielPfad)
        Me.Controls.Add(Me.BE_ZielPfad)
        Me.Controls.Add(Me.B_ZielOrdner)
        Me.Controls.Add(Me.OP_Art04)
        Me.Controls.Add(Me.BE_ZielPfad02)
        Me.Controls.Add(Me.B_Ordner)
        Me.Controls.Add(Me.T_InfoProgrammOffen)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.T_ZielPfad02)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.OP_Art05)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Hauptmaske"
        Me.Text = "M.CONNECT Download"
        CType(Me.PIC_Bild01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Spalte_1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Spalte_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BE_Lizenznummer As System.Windows.Forms.Label
    Friend WithEvents T_Lizenznummer As System.Windows.Forms.TextBox
    Friend WithEvents BE_SoftwarePflege As System.Windows.Forms.Label
    Friend WithEvents T_SoftwarePflege As System.Windows.Forms.TextBox
    Friend WithEvents T_LizenGeprueft As System.Windows.Forms.TextBox
    Friend WithEvents BE_LizenGeprueft As System.Windows.Forms.Label
    Friend WithEvents T_LizenzName As System.Windows.Forms.TextBox
    Friend WithEvents BE_LizenzName As System.Windows.Forms.Label
    Friend WithEvents B_UpdateStarten As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtInfo01 As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo02 As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo03 As System.Windows.Forms.TextBox
    Friend WithEvents T_Info As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents B_LizenzPruefen As System.Windows.Forms.Button
    Friend WithEvents T_Datei As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents T_DateiDownloadOK As System.Windows.Forms.TextBox
    Friend WithEvents T_DateiDownloadOK_01 As System.Windows.Forms.TextBox
    Friend WithEvents T_DateiDownloadOK_02 As System.Windows.Forms.TextBox
    Friend WithEvents T_DateiDownloadArt As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T_DateiDownloadOK_03 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents T_DateiDownloadOK_04 As System.Windows.Forms.TextBox
    Friend WithEvents T_Computer As System.Windows.Forms.TextBox
    Friend WithEvents T_UpdateInfo As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents KO_BedingungenAkzeptieren As System.Windows.Forms.CheckBox
    Friend WithEvents KO_BedingungenLesen As System.Windows.Forms.CheckBox
    Friend WithEvents T_Allgemeine_Bedingungen As System.Windows.Forms.TextBox
    Friend WithEvents OP_Art01 As System.Windows.Forms.RadioButton
    Friend WithEvents OP_Art02 As System.Windows.Forms.RadioButton
    Friend WithEvents OP_Art03 As System.Windows.Forms.RadioButton
    Friend WithEvents BE_ZielPfad As System.Windows.Forms.Label
    Friend WithEvents T_ZielPfad As System.Windows.Forms.TextBox
    Friend WithEvents T_StartInfo As System.Windows.Forms.TextBox
    Friend WithEvents B_ZielOrdner As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PIC_Bild01 As System.Windows.Forms.PictureBox
    Friend WithEvents T_UpdateProgrammVersion As System.Windows.Forms.TextBox
    Friend WithEvents T_Start As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OP_Art04 As System.Windows.Forms.RadioButton
    Friend WithEvents T_Lizenzinfo As System.Windows.Forms.TextBox
    Friend WithEvents T_ZielPfad02 As System.Windows.Forms.TextBox
    Friend WithEvents BE_ZielPfad02 As System.Windows.Forms.Label
    Friend WithEvents T_HauptsoftwareTrueFalse As System.Windows.Forms.TextBox
    Friend WithEvents T_Lizenzinfo02 As System.Windows.Forms.TextBox
    Friend WithEvents T_Lizenzinfo03 As System.Windows.Forms.TextBox
    Friend WithEvents T_ProgrammDownloadUpdaten As System.Windows.Forms.TextBox
    Friend WithEvents B_TEST As System.Windows.Forms.Button
    Friend WithEvents B_Ordner As System.Windows.Forms.Button
    Friend WithEvents T_InfoProgrammOffen As System.Windows.Forms.TextBox
    Friend WithEvents T_InfoProgrammOffen02 As System.Windows.Forms.TextBox
    Friend WithEvents T_InfoProgrammOffen03 As System.Windows.Forms.TextBox
    Friend WithEvents OP_Art05 As System.Windows.Forms.RadioButton
    Friend WithEvents BE_Beschriftung01 As System.Windows.Forms.Label
    Friend WithEvents BE_Beschriftung02 As System.Windows.Forms.Label
    Friend WithEvents BE_Beschriftung03 As System.Windows.Forms.Label
    Friend WithEvents BE_Beschriftung04 As System.Windows.Forms.Label
    Friend WithEvents BE_Beschriftung05 As System.Windows.Forms.Label
    Friend WithEvents BE_Beschriftung06 As System.Windows.Forms.Label
    Friend WithEvents T_Servername As System.Windows.Forms.TextBox
    Friend WithEvents BE_Beschriftung07 As System.Windows.Forms.Label
    Friend WithEvents BE_Beschriftung08 As System.Windows.Forms.Label
    Friend WithEvents T_Anmeldename As System.Windows.Forms.TextBox
    Friend WithEvents T_Kennwort As System.Windows.Forms.TextBox
    Friend WithEvents B_DateiEintragen As System.Windows.Forms.Button
    Friend WithEvents T_Datenbank As System.Windows.Forms.TextBox
    Friend WithEvents BE_Beschriftung09 As System.Windows.Forms.Label
    Friend WithEvents B_PasswortZeigenTrueFalse As System.Windows.Forms.Button
    Friend WithEvents LL_ObroRioBeschreibung As System.Windows.Forms.LinkLabel
    Friend WithEvents LL_SQLServerBeschreibung As System.Windows.Forms.LinkLabel
End Class
