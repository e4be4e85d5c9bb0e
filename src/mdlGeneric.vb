''' <summary>
''' Provides shared helpers for text files and tabular data: counting a file's lines by its
''' carriage-return bytes, writing a grid or a data table out as delimited text with quoted values,
''' and finding the nth occurrence of a character in a string. The methods share no state and can be
''' called in any order. GetLineCount and ExportFile pass failures on to the caller, IndexOfN
''' swallows them and returns -1, and ExportDataToFileExp1 returns the exception message instead of
''' raising.
''' </summary>
Module mdlGeneric
    Public Function GetLineCount(ByVal sFileName As String) As Long

        Dim byteBuffer() As Byte
        Dim iByteRead As Integer
        Dim i As Integer
        Dim lngSize As Long

        ReDim byteBuffer(16784)
        ' -1 is the result if the file cannot be opened or read.
        lngSize = -1

        Try
            ' The buffer's length also sets the stream's internal buffer size.
            Using fsFile As New System.IO.FileStream(sFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, byteBuffer.Length)
                lngSize = 0
                iByteRead = fsFile.Read(byteBuffer, 0, byteBuffer.Length)
                Do While iByteRead > 0
                    ' Only the first iByteRead bytes come from this read; the rest of the buffer
                    ' may still hold bytes from an earlier read.
                    For i = 0 To (iByteRead - 1)
                        If byteBuffer(i) = 13 Then
                            lngSize = lngSize + 1
                        End If
                    Next i

                    iByteRead = fsFile.Read(byteBuffer, 0, byteBuffer.Length)
                Loop
                fsFile.Close()
                ' The last line has no trailing CR, so one is added: "a" CR LF "b" gives 1 + 1 =
                ' 2, and an empty file gives 1.
                lngSize = lngSize + 1
            End Using

        Catch Ex As Exception
            lngSize = -1
            ' The error is raised again with this function's name in its source, so the -1 above
            ' is never returned to the caller.
            Err.Raise(Err.Number, "GetLineCount" & Err.Description, Err.Description)

        Finally
            Erase byteBuffer
        End Try

        GetLineCount = lngSize


    End Function
    Public Sub ExportFile(ByVal sFileName As String, ByVal iFileType As Integer, ByRef dgData As DataGridView, Optional ByVal sDelim As String = ",")
        ' Only file types 1 and 2 produce output; any other value does nothing.
        Select Case iFileType
            Case 1, 2
                Try
                    Dim sbOutput As New System.Text.StringBuilder()
                    Dim asFlds() As String, i As Integer, j As Integer

                    ' The header is written while handling row 0, so a grid with no rows gives an
                    ' empty file with no header.
                    For i = 0 To dgData.Rows.Count - 1
                        ReDim asFlds(dgData.Columns.Count - 1)
                        '
                        If i.Equals(0) Then
                            For j = 0 To dgData.Columns.Count - 1
                                asFlds(j) = dgData.Columns(j).HeaderText
                            Next
                            'add header raw
                            sbOutput.AppendLine(String.Join(sDelim, asFlds))
                        End If

                        For j = 0 To dgData.Columns.Count - 1
                            ' The grid's placeholder row for new entries is skipped, so no blank
                            ' record is written.
                            If Not dgData.Rows(i).IsNewRow Then
                                ' Convert.ToString turns Nothing into an empty string, which gives
                                ' an empty quoted field.
                                asFlds(j) = ControlChars.Quote & Convert.ToString(dgData(j, i).Value) & ControlChars.Quote
                            End If
                        Next
                        If Not dgData.Rows(i).IsNewRow Then
                            sbOutput.AppendLine(String.Join(sDelim, asFlds))
                        End If
                    Next i

                    'save data to csv
                    System.IO.File.WriteAllText(sFileName, sbOutput.ToString)

                Catch ex As Exception
                    'hand the error on to the caller
                    Throw

                End Try
            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' iNthPosition counts from 1, so the default of 0 never matches and gives -1. For "a,b,c" with
    ''' "," and 2, the first comma at 1 sets count to 1, and the next at 3 sets count to 2 and is
    ''' returned.
    ''' </summary>
    Public Function IndexOfN(ByVal sString As String, ByVal cSearchChar As Char, Optional ByVal iNthPosition As Integer = 0) As Integer
        'custom indexof function returns nth position of charactet in string
        IndexOfN = -1
        Try
            Dim count As Integer = 0
            Dim Position As Integer = sString.IndexOf(cSearchChar, 0)

            While (Position <> -1)
                count += 1
                If (count = iNthPosition) Then
                    IndexOfN = Position
                    ' Setting Position to -1 ends the loop once the match is found.
                    Position = -1
                Else
                    Position = sString.IndexOf(cSearchChar, Position + 1)
                End If
            End While
        Catch ex As Exception

        End Try

        Return IndexOfN
    End Function
    ''' <summary>
    ''' Returns an empty string on success or the exception's message on failure.
    ''' </summary>
    Public Function ExportDataToFileExp1(ByRef dtTable As DataTable, ByVal sFile As String, Optional ByVal sSeparator As String = ",") As Object
        ExportDataToFileExp1 = ""
        Dim swWriter As System.IO.StreamWriter = Nothing
        Try

            Dim sPrefix As String = ""
            Dim DRow As DataRow
            Dim DColumn As DataColumn


            Dim sbBuilder As New System.Text.StringBuilder()
            swWriter = New System.IO.StreamWriter(sFile)


            'Write columns to CSV
            For Each DColumn In dtTable.Columns
                sbBuilder.Append(sPrefix).Append(ControlChars.Quote).Append(DColumn.Caption).Append(ControlChars.Quote)
                ' The separator goes before every field except the first in each line.
                sPrefix = sSeparator
            Next DColumn
            swWriter.WriteLine(sbBuilder.ToString())

            'Write rows to CSV
            For Each DRow In dtTable.Rows
                sPrefix = ""
                sbBuilder = New System.Text.StringBuilder()
                For Each DColumn In dtTable.Columns
                    sbBuilder.Append(sPrefix).Append(ControlChars.Quote).Append(DRow.Item(DColumn)).Append(ControlChars.Quote)
                    sPrefix = sSeparator
                Next DColumn
                swWriter.WriteLine(sbBuilder.ToString())
            Next DRow
            swWriter.Close()
        Catch ex As Exception
            ExportDataToFileExp1 = ex.Message
        Finally
            ' This also closes the writer when an exception is thrown before the Close call inside
            ' the Try block.
            If swWriter IsNot Nothing Then swWriter.Close()
        End Try
    End Function


End Module
