''' <summary>
''' IniAuslesen scans a text file for the line equal to Suchen and returns the line that follows it,
''' or "" if the file cannot be read.
''' </summary>
Module bas_IniAuslesen
    Dim PfadDatenbank As String

    Function IniAuslesen(PfadDatei, Suchen)
        Dim SysResult
        Dim Line As String

        SysResult = ""
        Try
            Dim sr As IO.StreamReader
            sr = My.Computer.FileSystem.OpenTextFileReader(PfadDatei)

            Do

                Line = sr.ReadLine()

                ' Scanning continues after a match, so the last occurrence wins; a marker on the
                ' final line yields Nothing.
                If Line = Suchen Then
                    SysResult = sr.ReadLine()
                End If

            Loop Until Line Is Nothing
            sr.Close()

        Catch ex As Exception

        End Try

        IniAuslesen = SysResult

    End Function
End Module
