' Checks the send date, period, transfer date and output options on the form, then gathers benefit
' records, builds and sorts the print rows, and sends them to a CSV file, a data output or a
' printed report. Print first stores the parsed dates and the chosen layout and benefit code in
' form fields. It then calls one gathering method (GetPrintData, GetPrintDataMeisai or
' GetPrintData2) and the matching builder (MakePrintData or MakePrintDataMeisai), and sorts
' dPrintData. Only after that does one output path run. Each output path ends by recording send
' dates through SetDate or SetDate_不交付, unless dTest is True.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.BaseGrid
Imports GrapeCity.Win.WorkBook
Partial Public Class frm交付決定書印刷
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' When empty and pMode is False, the period must be typed in. When set, the preset values
    ''' p国籍区分 and p支給区分 choose the options instead.
    ''' </summary>
    Public pバーコード As String
    ''' <summary>
    ''' "1" leaves only chk2_2 checked. Any other value leaves only chk2_1 checked.
    ''' </summary>
    Public p国籍区分 As String
    ''' <summary>
    ''' Sets the benefit option and d支給 on the preset path: 1 and 2 give 0, 3 gives 2 with layout 1,
    ''' and any other value gives itself minus one with optType4.
    ''' </summary>
    Public p支給区分 As Integer
    ''' <summary>
    ''' On the preset path it must fall strictly after Now. The period path only checks that it
    ''' parses.
    ''' </summary>
    Dim Furikomibi As Date
    ''' <summary>
    ''' Parsed only when the decision-date frame is visible and its box is not blank. Otherwise it
    ''' keeps whatever value it already held.
    ''' </summary>
    Dim Ketteibi As Date 'No463
    Const cTitle As String = "交付通知書印刷"
    Dim wMDB As String
    ''' <summary>
    ''' True takes the path driven by pKyuufuData and GetPrintData2, which skips all period and
    ''' option checks.
    ''' </summary>
    Public pMode As Boolean
    ''' <summary>
    ''' Ordered with Array.Sort before output, so its element type must be comparable. Otherwise the
    ''' sort throws and the Catch below reports it.
    ''' </summary>
    Dim dPrintData() As PRINT_DATA
    Dim dJititaiData As JITITAI_DATA
    Dim d発送日 As Date
    Dim d開始日 As Date
    Dim d終了日 As Date
    ''' <summary>
    ''' 0 = 交付予定通知書, 1 = 交付決定通知書, 2 = 商品券引換券, 3 = 不支給決定通知書. As a form field, it keeps its previous
    ''' value when no option sets it.
    ''' </summary>
    Dim dレイアウト As Integer
    Dim d支給 As Integer
    ''' <summary>
    ''' Only "0" produces the "印刷が終了しました" message after ExecProc.
    ''' </summary>
    Dim dPMode As String
    ''' <summary>
    ''' When True, every output path skips send-date registration.
    ''' </summary>
    Dim dTest As Boolean
    ''' <summary>
    ''' Shown when a gathering method returns False. If mstrエラー内容 is also set, the detail goes in
    ''' the exception dialog.
    ''' </summary>
    Dim ErrorMSG As String


    ''' <summary>
    ''' Each early exit shows its own message and leaves all output untouched. After the wait cursor
    ''' is set, the failure exits reset it.
    ''' </summary>
    Private Sub Print()

        Dim Mode2 As Boolean = False
        Dim bMeisai As Boolean = False

        ' Every mode needs the send date, so it is checked before any mode-specific validation.
        If txt発送日.Text.Trim = "" Then
            ShowErrorMessageCommon("発送日が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        If C日付.TryParse(txt発送日.Text, d発送日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        '2016/04/19 コメント⇒H31/06/05 戻し
        If chkCSV.Checked = True And optRepo1_1.Checked = True Then
            ' CSV output in the total format (optRepo1_1) is refused for these two municipality
            ' names, and nothing is gathered.
            If dJititaiData.市区町村名 = "braralia" Then
                ShowErrorMessageCommon("書式「合計」でのCSV出力は出来ません", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
            If dJititaiData.市区町村名 = "ixvezo" Then
                ShowErrorMessageCommon("書式「合計」でのCSV出力は出来ません", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Mode2 picks the detail (Meisai) variant at every later step: gathering, building and
        ' output.
        Mode2 = optRepo1_2.Checked

        ' Exceptions from gathering, building, sorting or output are caught at the end and shown
        ' with the title 出力データ格納明細.
        Try

            If pMode = False Then

                If pバーコード = "" Then
                    If txt日付開始.Text.Trim = "" Then
                        ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    If txt日付終了.Text.Trim = "" Then
                        ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    If C日付.TryParse(txt日付開始.Text, d開始日) = False Then
                        ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    If C日付.TryParse(txt日付終了.Text, d終了日) = False Then
                        ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Equal start and end dates pass, giving a one-day period.
                    If d開始日 > d終了日 Then
                        ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If C日付.TryParse(txt振込予定日.Text.Trim, Furikomibi) = False Then
                        ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    'No463 ▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽
                    If fram支給決定日.Visible = True And txt支給決定日.Text.Trim <> "" Then
                        If C日付.TryParse(txt支給決定日.Text.Trim, Ketteibi) = False Then
                            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If
                    'No463 △△△△△△△△△△△△△△△△△△△△△

                    If optType1_1.Checked = True Then
                        dレイアウト = 0
                    End If
                    If optType1_2.Checked = True Then
                        dレイアウト = 1
                    End If
                    If optType1.Checked = True Then
                        d支給 = 0
                    End If
                    If optType3.Checked = True Then
                        d支給 = 2
                        dレイアウト = 1
                    End If
                    If 不交付通知出力 Then
                        dレイアウト = 3
                    End If


                    ' At least one of chk2_1 or chk2_2 must be checked, or nothing would be
                    ' selected for output.
                    If chk2_1.Checked = True Then
                        bMeisai = True
                    End If
                    If chk2_2.Checked = True Then
                        bMeisai = True
                    End If
                    If bMeisai = False Then
                        ShowErrorMessageCommon("出力対象（支給内容）が選択されていません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    '---2023/12/12追加
                    If p支給区分 = 3 Then
                        '集合
                        dレイアウト = 1
                        'No463 ▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽▽
                        If fram支給決定日.Visible = True And txt支給決定日.Text.Trim <> "" Then
                            ' The collective case (p支給区分 3) checks only the optional decision
                            ' date, not the transfer date.
                            If C日付.TryParse(txt支給決定日.Text.Trim, Ketteibi) = False Then
                                ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        End If
                        'No463 △△△△△△△△△△△△△△△△△△△△△
                    Else
                        ' If neither layout option is checked, dレイアウト keeps its previous value.
                        If optType1_1.Checked = True Then
                            dレイアウト = 0
                        ElseIf optType1_2.Checked = True Then
                            dレイアウト = 1
                        End If

                        If C日付.TryParse(txt振込予定日.Text.Trim, Furikomibi) = False Then
                            ShowErrorMessageCommon("入力された日付が正しくありません", "振込データ出力", MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        ' Now includes the time of day, so a transfer date equal to today is
                        ' rejected.
                        If Furikomibi <= Now Then
                            ShowErrorMessageCommon("振込予定日は今日より後の日付を指定してください", "振込データ出力", MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If
                    'No449
                    If 不交付通知出力 Then
                        dレイアウト = 3
                    End If

                    ' The checkboxes and options are set from the preset values, so later code
                    ' that reads the controls (optType1, optType3, optType4) sees the implied
                    ' choice.
                    If p国籍区分 = "1" Then
                        chk2_1.Checked = False
                        chk2_2.Checked = True
                    Else
                        chk2_1.Checked = True
                        chk2_2.Checked = False
                    End If
                    If p支給区分 = 1 Then
                        optType1.Checked = True
                    ElseIf p支給区分 = 2 Then
                        optType1.Checked = True
                    ElseIf p支給区分 = 3 Then
                        optType3.Checked = True
                    Else
                        optType4.Checked = True
                    End If
                    ' For example, p支給区分 4 gives 3 and p支給区分 3 gives 2, which matches what
                    ' optType3 sets on the manual path. Value 2 is then overridden to 0.
                    d支給 = p支給区分 - 1
                    If p支給区分 = 2 Then
                        d支給 = 0
                    End If
                    ' The preset path implies a content selection, so the check that needs one is
                    ' satisfied.
                    bMeisai = True
                End If

                Cursor = Cursors.WaitCursor
                Dim bRet As Boolean = False
                If Mode2 = False Then
                    bRet = GetPrintData()
                Else
                    bRet = GetPrintDataMeisai()
                End If
                ' A False return means no rows to print. The message depends on whether the
                ' gathering method left error detail in mstrエラー内容.
                If bRet = False Then

                    If String.IsNullOrEmpty(mstrエラー内容) Then
                        ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
                    Else
                        ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
                    End If
                    Cursor = Cursors.Default

                    Exit Sub
                End If
            Else
                ' This path always uses layout 1 and reads the first entry of pKyuufuData, so that
                ' array must have at least one element. Payment methods other than 1 or 2 leave
                ' d支給 unchanged.
                dレイアウト = 1
                If pKyuufuData(0).支給方法区分 = 1 Then
                    d支給 = 0
                ElseIf pKyuufuData(0).支給方法区分 = 2 Then
                    d支給 = 0
                End If

                If GetPrintData2() = False Then
                    If String.IsNullOrEmpty(mstrエラー内容) Then
                        ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
                    Else
                        ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If
            End If

            ' The builder must match the gatherer chosen by Mode2, because each reads the data its
            ' partner produced.
            If Mode2 = False Then
                MakePrintData()
            Else
                MakePrintDataMeisai()
            End If
            ' Rows are sorted once here, so every output path sees the same order.
            Array.Sort(dPrintData)

            ' CSV takes precedence. If chkPDF is also checked, it is never reached, because this
            ' branch exits.
            If chkCSV.Checked = True Then

                '2019.5 FUNA モード追加
                Dim bRet As Boolean = False
                ' This one municipality name gets its own CSV writer. All others share
                ' MakeCSVFile.
                If dJititaiData.市区町村名 = "calsalin" Then
                    bRet = MakeCSVFileFUNA()
                Else
                    bRet = MakeCSVFile()
                End If

                If bRet = True Then
                    ShowInformationMessage("支給通知書用CSVファイルを出力しました", cTitle)
                    If dTest = False Then
                        job_msg.Text = "支給通知書発送日登録中…"
                        job_msg.Refresh()
                        ' Layout 3 records dates only when chk1_5 is checked. Every other layout
                        ' calls SetDate, and Mode2 selects the detail variant.
                        Select Case dレイアウト
                            '--- ---2023/12/12 不交付通知出力追加
                            Case 3
                                If (chk1_5.Checked) Then
                                    SetDate_不交付()
                                End If

                            Case Else
                                SetDate(Mode2)
                        End Select
                        ShowInformationMessage("支給通知書発送日の登録が終了しました", cTitle)
                    End If
                    job_msg.Text = ""
                Else
                    ShowErrorMessageCommon("支給通知書用CSVファイルの出力時にエラーが発生しました", cTitle, MessageBoxIcon.Error)
                End If
                Cursor = Cursors.Default

                Exit Sub
            End If


            If chkPDF.Checked = True Then
                If Mode2 = False Then
                    ' bMeisai is reused here as the success flag of the output call. False stops
                    ' before any dates are recorded.
                    bMeisai = SetPrintData(dPMode, "交付決定通知書")
                Else
                    If dJititaiData.市区町村名 = "braralia" Then
                        '--- ---2023/12/12
                        If (gSystemMode = 0) Then
                            If 不交付通知出力 Then
                                bMeisai = SetPrintDataMeisai(dPMode, "不支給決定通知書")
                            Else
                                bMeisai = SetPrintDataMeisai(dPMode, "交付決定通知書")
                            End If
                        Else
                            bMeisai = SetPrintDataMeisai(dPMode, "交付決定通知書")
                        End If
                    Else
                        bMeisai = SetPrintDataMeisai(dPMode, "交付決定通知書")
                    End If
                End If
                If bMeisai = False Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If

                If dTest = False Then
                    Select Case dレイアウト
                        Case 3
                            If (chk1_5.Checked) Then
                                SetDate_不交付()
                            End If

                        Case Else
                            SetDate(Mode2)
                    End Select
                End If

                ShowInformationMessage("印刷用データ出力が終了しました", cTitle)
                job_msg.Text = ""
                Cursor = Cursors.Default

                Exit Sub
            End If


            ' The printed form name depends on the layout, the municipality, the benefit option
            ' and Mode2. A combination that builds no print data leaves bMeisai False and stops.
            Dim craptType As String
            ' Reset so that any layout, municipality and option combination not matched below
            ' leaves it False and ends the method before ExecProc.
            bMeisai = False

            ' Layout 0 uses the 交付予定通知書 name, except for the "valvirio" municipality. That one
            ' always builds detail data as 交付決定通知書, but only when gSystemMode is 0 or 1.
            If dレイアウト = 0 Then
                craptType = "交付予定通知書"
                Select Case dJititaiData.市区町村名
                    Case "valvirio"
                        If (gSystemMode = 0) Then
                            bMeisai = SetPrintDataMeisai(dPMode, "交付決定通知書")
                        ElseIf (gSystemMode = 1) Then
                            bMeisai = SetPrintDataMeisai(dPMode, "交付決定通知書")
                        End If
                    Case Else
                        If Mode2 = False Then
                            bMeisai = SetPrintData(dPMode, craptType)
                        Else
                            bMeisai = SetPrintDataMeisai(dPMode, craptType)
                        End If
                End Select

            ElseIf dレイアウト = 1 Then
                craptType = "交付決定通知書"
                Select Case dJititaiData.市区町村名
                    Case "valvirio"
                        If (gSystemMode = 0) Then
                            bMeisai = SetPrintDataMeisai(dPMode, "交付決定通知書")
                        ElseIf (gSystemMode = 1) Then
                            bMeisai = SetPrintDataMeisai(dPMode, "交付決定通知書")
                        End If
                    Case "braralia"
                        If optType1.Checked = True Then
                            If Mode2 = False Then
                                bMeisai = SetPrintData(dPMode, craptType)
                            Else
                                ' With gSystemMode 1, this municipality uses the summary builder
                                ' even in detail mode. Other system modes use the detail builder.
                                If (gSystemMode = 1) Then ''2017/07/10
                                    bMeisai = SetPrintData(dPMode, craptType) ''2017/07/10
                                ElseIf (gSystemMode = 0) Then
                                    bMeisai = SetPrintDataMeisai(dPMode, craptType)
                                Else
                                    bMeisai = SetPrintDataMeisai(dPMode, craptType)
                                End If
                            End If
                        ElseIf optType3.Checked = True Then
                            If Mode2 = False Then
                                ' The cash-payment option adds 現金支給 to the form name, such as
                                ' 交付決定通知書現金支給.
                                bMeisai = SetPrintData(dPMode, craptType & "現金支給")
                            Else
                                bMeisai = SetPrintDataMeisai(dPMode, craptType & "現金支給")
                            End If
                        ElseIf optType4.Checked = True Then
                            ' optType4 only builds data in detail mode with gSystemMode 0.
                            If Mode2 = True And (gSystemMode = 0) Then
                                '--- 2023/12/12
                                If 不交付通知出力 Then
                                    bMeisai = SetPrintDataMeisai(dPMode, "不支給決定通知書")
                                Else
                                    bMeisai = SetPrintDataMeisai(dPMode, "臨給交付決定通知書")
                                End If

                            End If
                        End If
                    ' For other municipalities, optType4 builds nothing, so layout 1 with optType4
                    ' stops at the bMeisai check.
                    Case Else
                        If optType1.Checked = True Then
                            If Mode2 = False Then
                                bMeisai = SetPrintData(dPMode, craptType)
                            Else
                                bMeisai = SetPrintDataMeisai(dPMode, craptType)
                            End If
                        ElseIf optType3.Checked = True Then
                            If Mode2 = False Then
                                bMeisai = SetPrintData(dPMode, craptType & "現金支給")
                            Else
                                bMeisai = SetPrintDataMeisai(dPMode, craptType & "現金支給")
                            End If
                        End If
                End Select
            ElseIf dレイアウト = 2 Then
                ' Nothing in this method sets layout 2, so this branch runs only when the field
                ' already holds 2 from earlier.
                craptType = "プレミアム付商品券購入引換券"
                bMeisai = SetPrintDataMeisai(dPMode, craptType)

            ElseIf dレイアウト = 3 Then

                ' Layout 3 uses the 不支給決定通知書 name in both modes. Mode2 only chooses the builder.
                If Mode2 = True Then
                    bMeisai = SetPrintDataMeisai(dPMode, "不支給決定通知書")
                Else
                    bMeisai = SetPrintData(dPMode, "不支給決定通知書")
                End If
            End If
            If bMeisai = False Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' Printing runs only after a builder succeeded. It is passed wMDB with the .mdb
            ' extension added.
            ExecProc(wMDB & ".mdb", cTitle)

            If dPMode = "0" Then
                ShowInformationMessage("印刷が終了しました", cTitle)
            End If

            ' This is the same date registration as the CSV and chkPDF paths. It happens only
            ' after printing has run.
            If dTest = False Then
                job_msg.Text = "支給通知書発送日登録中…"
                job_msg.Refresh()
                Select Case dレイアウト
                    '--- ---2023/12/12 不交付通知出力追加
                    Case 3
                        If (chk1_5.Checked) Then
                            SetDate_不交付()
                        End If

                    Case Else
                        SetDate(Mode2)
                End Select
                ShowInformationMessage("支給通知書発送日の登録が終了しました", cTitle)
            End If
            job_msg.Text = ""
        Catch ex As Exception
            ' The Catch does not exit, so the cursor reset below also runs after an exception.
            ShowErrorMessageException(ex.Message, "", "出力データ格納明細", MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default

    End Sub


End Class
