' Reports a program file's state as text, depending on whether the T_Start field on Hauptmaske
' reads "Installation". In that mode, both functions return "ProgrammInstalliert" if the file
' exists. Otherwise Version_ADE returns an empty string, and Version_EXE returns the file's
' product version.
Imports System.IO

Module bas_Dateieigenschaften
    Function Version_ADE(PfadDatei)
        Dim Ergebnis

        Ergebnis = ""
        If Hauptmaske.T_Start.Text = "Installation" Then
            If File.Exists(PfadDatei) = True Then
                Ergebnis = "ProgrammInstalliert"
            End If
        End If

        Version_ADE = Ergebnis

    End Function

    Function Version_EXE(PfadDatei)
        Dim Ergebnis

        Ergebnis = ""
        Try
            If Hauptmaske.T_Start.Text = "Installation" Then
                If File.Exists(PfadDatei) = True Then
                    Ergebnis = "ProgrammInstalliert"
                End If
            Else
                ' A missing or unreadable file throws here; the Catch swallows it, so the result
                ' stays "".
                Dim myFileVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(PfadDatei)
                With myFileVersionInfo
                    Ergebnis = .ProductVersion
                End With

            End If
        Catch ex As Exception

        End Try

        Version_EXE = Ergebnis

    End Function
End Module
