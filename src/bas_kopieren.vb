' Copies a file, deleting any existing target first, because File.Copy without overwrite throws
' when the target exists.
Imports System.IO

Module bas_kopieren
    Public Sub Kopieren(PfadQuelldatei, PfadZieldatei)

        If File.Exists(PfadZieldatei) = True Then
            My.Computer.FileSystem. _
                 DeleteFile(PfadZieldatei)
        End If

        File.Copy(PfadQuelldatei, PfadZieldatei)

    End Sub
End Module
