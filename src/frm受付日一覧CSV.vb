''' <summary>
''' Exports every benefit record that has a receipt date to a CSV file chosen by the user, writing
''' one barcode-and-date line per record. On load, SetOutputFile asks for the file and opens it in
''' the shared outputFile field; only then is the background worker started. DoWork runs the query
''' and writes lines into that stream, flushing and reporting progress every 300 rows.
''' RunWorkerCompleted reads the result (an exception, a message string, True, or a byte array),
''' shows a message, and always disposes and clears outputFile.
''' </summary>
Public Class frm受付日一覧CSV

    ''' <summary>
    ''' Shared between threads: SetOutputFile opens it, DoWork writes through it, and
    ''' RunWorkerCompleted disposes it and resets it to Nothing.
    ''' </summary>
    Private outputFile As IO.FileStream = Nothing
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Only rows with a receipt date are read, so the date formatting below never receives a
        ' null.
        Dim strSQL As String = "SELECT [バーコード],[受付日] FROM [定額給付情報] WHERE [受付日] IS NOT NULL"
        Dim worker As ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Dim strm As IO.Stream = Nothing
        Dim wtr As IO.TextWriter = Nothing
        Dim rs As ADODB.Recordset = Nothing

        Try
            rs = New ADODB.Recordset
            ' A failed query or an empty result set ends with a String result, which
            ' RunWorkerCompleted shows as an information message, not as an error.
            If Not gobjDB.RsSelect(strSQL, rs, 60) Then
                e.Result = gobjDB.エラー内容
                Exit Sub
            End If
            If rs.EOF Then
                e.Result = "該当する給付情報が取得できませんでした"
                Exit Sub
            End If

            ' Load starts the worker only after SetOutputFile has opened the file, so in that path
            ' strm is the file stream itself.
            If outputFile Is Nothing Then
                strm = New IO.MemoryStream(10000)
            Else
                strm = outputFile
            End If

            ' Encoding.UTF8 writes a byte-order mark at the start of the output.
            wtr = New IO.StreamWriter(strm, System.Text.Encoding.UTF8)
            Dim recordCount As Integer = 0
            Dim ar As IAsyncResult = Nothing
            With rs
                Do Until .EOF
                    ' Each line holds the barcode, the date as yyyy/MM/dd, and a trailing comma.
                    wtr.WriteLine("{0},{1:yyyy/MM/dd},", .Fields("バーコード").Value, .Fields("受付日").Value)
                    recordCount = recordCount + 1
                    ' Progress is recordCount \ 300, capped at 100. For example, 4,500 rows report
                    ' 15, and the bar only reaches 100 at 30,000 rows.
                    If (recordCount Mod 300 = 0) Then
                        wtr.Flush()
                        If outputFile IsNot Nothing Then
                            Dim percentComp As Integer = recordCount \ 300
                            If percentComp > 100 Then
                                percentComp = 100
                            End If
                            Dim buf As Byte() = Nothing
                            If Not outputFile.Equals(strm) Then
                                buf = (CType(strm, IO.MemoryStream)).ToArray
                                If Not ar Is Nothing Then
                                    ar.AsyncWaitHandle.WaitOne()
                                End If
                                ar = outputFile.BeginWrite(buf, 0, buf.Length, AddressOf FileWrite, e)
                            End If
                            worker.ReportProgress(percentComp)
                        End If
                    End If
                    .MoveNext()
                Loop
                .Close()
            End With
            ' Closing the writer also closes strm, so the file is complete before the result is
            ' set. MemoryStream.ToArray still works after the stream is closed.
            wtr.Close()
            If outputFile.Equals(strm) Then
                e.Result = True
            Else
                e.Result = CType(strm, IO.MemoryStream).ToArray
            End If

        Catch ex As Exception
            ' Rethrowing makes BackgroundWorker hand the exception to RunWorkerCompleted as
            ' e.Error.
            Throw
        Finally
            If Not rs Is Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
                rs.Close()
            End If
            If Not wtr Is Nothing Then
                wtr.Dispose()
            End If
            If Not strm Is Nothing Then
                strm.Dispose()
            End If
        End Try
        Exit Sub

    End Sub

    Function SetOutputFile()
        If outputFile Is Nothing Then
            If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                outputFile = New IO.FileStream(SaveFileDialog1.FileName, IO.FileMode.Create)
            Else
                ShowInformationMessage("ファイル作成をキャンセルします。", Text)
                Me.Close()
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' Completion callback for BeginWrite. EndWrite finishes the asynchronous write and raises any
    ''' error it hit.
    ''' </summary>
    Private Sub FileWrite(ByVal ar As IAsyncResult)
        outputFile.EndWrite(ar)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            ' The result is checked in this order: exception, Nothing, String message, True, byte
            ' array.
            If Not e.Error Is Nothing Then
                ShowErrorMessageException("給付情報の取得時にエラーが発生しました", e.Error.Message, Text)
                Exit Sub
            End If
            If e.Result Is Nothing Then Exit Sub
            If TypeOf e.Result Is String Then
                ShowInformationMessage(CStr(e.Result), Text)
                Exit Sub
            End If
            Dim result As Boolean = False
            If e.Result = True Then result = True
            If TypeOf e.Result Is Byte() Then
                Dim buf As Byte() = CType(e.Result, Byte())
                Try
                    outputFile.Write(buf, 0, buf.Length)
                    result = True
                Catch ex As Exception
                    ShowErrorMessageException("CSVファイル作成中にエラーが発生しました", ex.Message, Text)
                End Try
            End If
            If result Then
                ' Fills the bar, since the reported progress may stop short of the maximum.
                ProgressBar1.Value = ProgressBar1.Maximum
                ShowInformationMessage("CSVファイルを作成しました", Text)
                Me.Close()
            End If
        Finally
            ' Resetting to Nothing makes a later SetOutputFile call prompt for a file again.
            If Not outputFile Is Nothing Then
                outputFile.Dispose()
            End If
            outputFile = Nothing
        End Try
    End Sub

    Private Sub frm受付日一覧CSV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SetOutputFile returns an untyped value, hence CBool. On cancel the form is already
        ' closing and the worker is not started.
        If CBool(SetOutputFile()) Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        Me.BringToFront()
    End Sub
End Class
