Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

Module modImportLT
    ''' <summary>
    ''' Writes Filename.csv beside the source and imports it. Any exception ends the import
    ''' silently.
    ''' </summary>
    Public Sub ImportLT(Filename As String)
        Try
            Dim LTFile As String = ""

            cFile.ReadTextFile(Filename, LTFile)


            If Len(Trim(LTFile)) > 0 Then
                Dim sep As String = Chr(34) & "," & Chr(34)

                ' Each row must end with a tab: T1<tab>A1<tab><CRLF> becomes "T1","A1"<CRLF> once
                ' the last stray quote is dropped and a leading one is added. Quotes inside a field
                ' are doubled first, as Import CSV reads them back.
                LTFile = Replace(LTFile, Chr(34), Chr(34) & Chr(34))
                LTFile = Replace(LTFile, vbTab + vbCrLf, Chr(34) & vbCrLf & Chr(34))
                LTFile = Replace(LTFile, vbTab, sep)
                LTFile = Left(LTFile, Len(LTFile) - 1)
                LTFile = Chr(34) + LTFile

                cFile.WriteTextFile(Filename & ".csv", LTFile, False)
                modImportCSV.ImportCSV(Filename & ".csv")
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
End Module
