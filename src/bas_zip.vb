' ZipEntpacken extracts an archive, returning "OK" or, after any exception, "FEHLER"; ZipPacken
' archives a folder and ignores failures.
Imports System.IO
Imports System.IO.Compression

Module bas_zip
    Function ZipEntpacken(ByVal zipPath, ByVal extractPath, ByVal Datei)
        ZipEntpacken = "FEHLER"
        Try
            ' Only the named file is removed beforehand; ExtractToDirectory throws if any other
            ' extracted file already exists.
            If File.Exists(extractPath + "\" + Datei) = True Then
                My.Computer.FileSystem. _
                     DeleteFile(extractPath + "\" + Datei)
            End If

            ZipFile.ExtractToDirectory(zipPath, extractPath)
            ZipEntpacken = "OK"
        Catch ex As Exception

        End Try
    End Function

    Sub ZipPacken(ByVal startPath, ByVal zipPath)
        Try
            ' This throws when zipPath already exists; the error is swallowed and the old archive
            ' remains.
            ZipFile.CreateFromDirectory(startPath, zipPath)
        Catch ex As Exception

        End Try
    End Sub
End Module
