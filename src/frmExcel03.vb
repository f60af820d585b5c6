' Collects a date range, a customer-code range and optional closing-day and collection-day filters
' through six text boxes, then builds a per-customer sales summary in a fresh copy of an Excel
' template. The six boxes share GotFocus and KeyDown handlers: an edit is kept only when Enter
' commits it, date boxes are parsed into integers held in mintDate1 and mintDate2, and F3 appears
' once an end date not earlier than the start exists. btnF3_Click fills a random-access Tmp file
' with one starting record per customer, lets mblnSyuKei001 add sales lines into it in two passes,
' filters and sorts the customers, then writes rows, a total line and borders to the sheet.
' mblnStop, raised from btnF1 while processing runs, is checked after each DoEvents to abort.
Imports Microsoft.Office.Interop

Public Class frmExcel03

    ''' <summary>
    ''' mctlControl and mstrChangeInput remember the box that last had focus and its text on entry;
    ''' mblnChangeInput records whether Enter committed the edit, and mResetGotFocus uses the three
    ''' to undo uncommitted changes.
    ''' </summary>
    Private mctlControl As Control
    Private mctlInput(5) As TextBox
    Private mstrChangeInput As String
    Private mblnChangeInput As Boolean

    ''' <summary>
    ''' 1 or 2 while the start or end customer-code box has focus, telling GotFocus and btnF5_Click
    ''' which box a code chosen in the help dialog belongs to; reset to 0 once that code is applied.
    ''' </summary>
    Private mintHelpScn As Integer
    ''' <summary>
    ''' Set by btnF1 while its caption is the abort text; the summary and output loops check it
    ''' after DoEvents.
    ''' </summary>
    Private mblnStop As Boolean
    ''' <summary>
    ''' Start and end dates as returned by gintDate6 for txtInput2 and txtInput3; 0 means not yet
    ''' entered, and mblnSyuKei001 compares sales dates against both.
    ''' </summary>
    Private mintDate1 As Integer
    Private mintDate2 As Integer

    Private Sub frmExcel03_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'コントロール配列の使用
        Dim intI As Integer

        For intI = 0 To 5
            mctlInput(intI) = New TextBox
        Next
        mctlInput(0) = txtInput0
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2
        mctlInput(3) = txtInput3
        mctlInput(4) = txtInput4
        mctlInput(5) = txtInput5
        ' Both handlers serve all six boxes and tell them apart by Name; GotFocus also reads the
        ' trailing digit of the name as the array index.
        For intI = 0 To 5
            AddHandler mctlInput(intI).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(intI).KeyDown, AddressOf mctlInput_KeyDown
        Next

    End Sub

    Private Sub frmExcel03_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' A non-empty gstrCode with mintHelpScn set means focus is returning from the help dialog
        ' opened by btnF5: the chosen code goes into the box that opened it, the state is cleared
        ' so the next focus takes the normal path, and a queued Enter commits the value through
        ' mctlInput_KeyDown as if typed.
        If gstrCode <> "" And mintHelpScn > 0 Then
            If mintHelpScn = 1 Then
                txtInput0.Text = gstrCode
            End If
            If mintHelpScn = 2 Then
                txtInput1.Text = gstrCode
            End If
            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0
            My.Application.DoEvents()
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If

        ' Runs before the new prompt is set, so the previously focused box gets its old text back
        ' unless Enter committed it.
        mResetGotFocus(sender, e)
        Dim intI As Integer
        ' Takes the last character of the active control's name, so txtInput3 gives 3; this relies
        ' on the boxes keeping single-digit suffixes that match their array slots.
        intI = Val(Strings.Right(Me.ActiveControl.Name, 1))
        If CType(sender, TextBox).Name = "txtInput0" Then
            lblHelpMsg.Text = "得意先開始範囲を得意先コードで指定して下さい。"
            mintHelpScn = 1
        End If
        If CType(sender, TextBox).Name = "txtInput1" Then
            lblHelpMsg.Text = "得意先終了範囲を得意先コードで指定して下さい。"
            mintHelpScn = 2
        End If
        If CType(sender, TextBox).Name = "txtInput2" Then
            lblHelpMsg.Text = "開始日付を入力して下さい。"
        End If
        If CType(sender, TextBox).Name = "txtInput3" Then
            lblHelpMsg.Text = "終了日付を入力して下さい。"
        End If
        If CType(sender, TextBox).Name = "txtInput4" Then
            lblHelpMsg.Text = "締日を指定して下さい。"
        End If
        If CType(sender, TextBox).Name = "txtInput5" Then
            lblHelpMsg.Text = "回収日を指定して下さい。"
        End If
        ' F5 customer help is offered only on the two customer-code boxes.
        If intI = 0 Or intI = 1 Then
            btnF5.Visible = True
        Else
            btnF5.Visible = False
        End If
        ' An empty start date leaves mintDate1 at 0, which passes this check as long as an end
        ' date exists.
        If mintDate2 > 0 And mintDate1 <= mintDate2 Then
            btnF3.Visible = True
        Else
            btnF3.Visible = False
        End If
        mctlInput(intI).SelectAll()

    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' The two date boxes are parsed first; an unreadable date (gintDate6 returns 0) exits
        ' without setting mblnChangeInput, so leaving the box later restores its old text. A valid
        ' date is rewritten in gstrDate6's display form.
        If e.KeyCode = Keys.Enter Then
            Dim intDate As Integer
            Select Case Me.ActiveControl.Name
                Case "txtInput2"
                    intDate = gintDate6(txtInput2.Text)
                    If intDate = 0 Then
                        Exit Sub
                    Else
                        txtInput2.Text = gstrDate6(intDate)
                        mintDate1 = intDate
                    End If
                Case "txtInput3"
                    intDate = gintDate6(txtInput3.Text)
                    If intDate = 0 Then
                        Exit Sub
                    Else
                        txtInput3.Text = gstrDate6(intDate)
                        mintDate2 = intDate
                    End If
            End Select
            mblnChangeInput = True
            SendKeys.Send("{tab}")
        End If
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            ' Up and Down wrap between the first and last box; other moves are sent as Tab or
            ' Shift+Tab, so the tab order decides the neighbour.
            If e.KeyCode = Keys.Up Then
                If CType(sender, TextBox).Name = "txtInput0" Then
                    mctlInput(5).Focus()
                Else
                    SendKeys.Send("+{tab}")
                End If
            End If
            If e.KeyCode = Keys.Down Then
                If Me.ActiveControl.Name = "txtInput5" Then
                    mctlInput(0).Focus()
                Else
                    SendKeys.Send("{tab}")
                End If
            End If
            ' Escape empties the box without committing it, so moving away without Enter brings
            ' the earlier text back.
            If e.KeyCode = Keys.Escape Then
                Me.ActiveControl.Text = ""
            End If
        End If

    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        ' During btnF3_Click the caption is switched to the abort text, so the button then only
        ' raises mblnStop; otherwise it closes the form.
        If btnF1.Text = "処理中止" Then
            mblnStop = True
            Exit Sub
        End If
        Me.Close()

    End Sub

    Private Sub frmExcel03_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Function keys act only while the matching button is visible, so F3 and F5 follow the
        ' rules set in mctlInput_GotFocus.
        If e.KeyCode = Keys.F1 Then
            btnF1.Focus()
            btnF1_Click(sender, e)
        End If
        If btnF3.Visible = True Then
            If e.KeyCode = Keys.F3 Then
                btnF3.Focus()
                btnF3_Click(sender, e)
            End If
        End If
        If btnF5.Visible = True Then
            If e.KeyCode = Keys.F5 Then
                btnF5.Focus()
                btnF5_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub frmExcel03_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marks the Enter character handled so it goes no further once mctlInput_KeyDown has acted
        ' on the key.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If

    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click

        ' The dialog is modal; refocusing the code box afterwards raises mctlInput_GotFocus, which
        ' picks up gstrCode if a code was chosen.
        frmUTokui_h.ShowDialog()
        If mintHelpScn = 1 Then
            txtInput0.Focus()
        Else
            txtInput1.Focus()
        End If

    End Sub

    Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Restores the previous box's text when it was left without Enter; the TypeOf test also
        ' covers the first call, while mctlControl is still Nothing. The new box and its current
        ' text then become the baseline.
        If TypeOf (mctlControl) Is TextBox Then
            If mblnChangeInput = False Then
                mctlControl.Text = mstrChangeInput
            End If
        End If
        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False

    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click

        On Error GoTo btnF3_Click_Err
        '   *---------------------------------------------------------------*
        '   *   機能  : Excel出力処理                                       *
        '   *---------------------------------------------------------------*
        Dim strTemp As String
        Dim strMotoExcel As String
        Dim intKensu As Integer
        Dim xlsExcel As Excel.Application
        Dim xlsWorkbook As Excel.Workbook
        Dim xlsWorksheet As Excel.Worksheet
        Dim strMsg As String
        Dim intRow As Integer
        Dim strColumn As String
        Dim strSql As String
        Dim blnSkip As Boolean
        Dim intI As Integer
        Dim intD As Integer
        Dim dblKin As Double
        Dim intJunban As Integer

        ' Inputs are locked for the run so the filter values read from txtInput0, 1, 4 and 5
        ' during the sort cannot change.
        For intI = 0 To 5
            mctlInput(intI).Enabled = False
            mctlInput(intI).BackColor = mctlInput(intI).BackColor
        Next

        '処理中表示
        lblHelpMsg.Text = "処理中"
        mblnStop = False
        btnF1.Text = "処理中止"
        btnF3.Visible = False
        btnF5.Visible = False
        pbrProg0.Visible = True
        pbrProg1.Visible = True
        pbrProg2.Visible = True
        pbrProg3.Visible = True
        pbrProg0.Value = 0
        pbrProg1.Value = 0
        pbrProg2.Value = 0
        pbrProg3.Value = 0
        btnF1.Focus()
        My.Application.DoEvents()

        '得意先レコード数の取得
        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        ' Customer count is file length over record length; it sizes the Tmp file so Tmp record n
        ' lines up with customer record n.
        intKensu = LOF(1) / Len(gudtUTokui)
        FileClose()

        'Excelオープン
        strMsg = "既にＥＸＣＥＬが起動しています。"
        ' While strMsg still holds the Excel-already-running text, the error handler skips closing
        ' Excel, because the copy, start or open below may fail before xlsExcel and xlsWorkbook
        ' are set.
        strTemp = gstrMfd & "得意先集計Tmp.xlsx"
        strMotoExcel = gstrExcelDrv & "得意先集計表.xlsx"
        ' Copies the template over the output workbook, so each run overwrites the previous
        ' result.
        FileCopy(strTemp, strMotoExcel)
        xlsExcel = CreateObject("Excel.Application")
        xlsWorkbook = xlsExcel.Workbooks.Open(strMotoExcel)
        xlsWorksheet = xlsWorkbook.Worksheets(1)
        ' Once the book is open, an error is no longer Excel's start and Excel is closed.
        strMsg = "エラー"
        ' Events, recalculation and redrawing stay off during the many cell writes and are
        ' restored before saving.
        xlsExcel.EnableEvents = False
        xlsExcel.Calculation = Excel.XlCalculation.xlCalculationManual
        xlsExcel.ScreenUpdating = False
        xlsWorksheet.Select()

        '***  集計  ***
        'Tmpファイル作成
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Output)
        ' Opening for Output and closing at once empties the Tmp file before it is reopened for
        ' random access.
        FileClose()
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        ' gdblTmp is cleared before gDimStruc, and the same gudtTemp is then written to every slot
        ' from 1 to intKensu, giving each customer a starting record.
        For intI = 0 To gcintStrucTempIndex
            gdblTmp(intI) = 0
        Next
        '編集用構造体のデータ行列を設定
        gDimStruc()
        intD = 0
        Do Until intD = intKensu
            intD = intD + 1
            FilePut(2, gudtTemp, intD)
        Loop
        FileClose()
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(4, gDbUriDen & "NEN", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
        ' First pass adds sales lines from the NEN file, the second from the DAT file, both into
        ' the same Tmp records; a True result means the user aborted, and the handler closes the
        ' files still open.
        If mblnSyuKei001(0) = True Then
            strMsg = "処理を中断しました。"
            GoTo btnF3_Click_Err
        End If
        FileClose()
        pbrProg0.Value = pbrProg0.Maximum
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
        If mblnSyuKei001(1) = True Then
            strMsg = "処理を中断しました。"
            GoTo btnF3_Click_Err
        End If
        FileClose()
        pbrProg1.Value = pbrProg1.Maximum

        'ソート条件設定
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        ' Tmp and customer files are read with the same record number intD, relying on the
        ' one-to-one layout built above.
        FileOpen(4, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        gintSortKensu = 0
        If (LOF(1) / Len(gudtTemp)) > 0 Then
            pbrProg2.Maximum = LOF(1) / Len(gudtTemp)
            intD = 0
            Do Until intD = LOF(1) / Len(gudtTemp)
                intD = intD + 1
                pbrProg2.Value = intD
                FileGet(1, gudtTemp, intD)
                gStrucDim()
                FileGet(4, gudtUTokui, intD)
                blnSkip = False

                '[合計] レコードが0(売上なし)の場合SKIP
                dblKin = gudtUTokui.dblKin2 + gdblTmp(11)
                If dblKin = 0 And gdblTmp(0) = 0 Then blnSkip = True
                If Val(gudtUTokui.strCode) < Val(txtInput0.Text) Then blnSkip = True
                If Val(gudtUTokui.strCode) > Val(txtInput1.Text) Then blnSkip = True
                ' Closing-day and collection-day filters apply only when filled in and must match
                ' the trimmed customer field exactly.
                If txtInput4.Text <> "" And txtInput4.Text <> Trim(gudtUTokui.strSime) Then
                    blnSkip = True
                End If
                If txtInput5.Text <> "" And txtInput5.Text <> Trim(gudtUTokui.strSyukin) Then
                    blnSkip = True
                End If
                If blnSkip = False Then
                    ' Each kept customer grows the parallel arrays by one: gintJunban holds its
                    ' record number and gdblHikaku its numeric code as sort key. The output loop
                    ' reads gintJuni(k) as the slot in gintJunban of the k-th row, so gcoSort has
                    ' to leave gintJuni in that order.
                    gintSortKensu = gintSortKensu + 1
                    ReDim Preserve gdblHikaku(gintSortKensu)
                    ReDim Preserve gdblTemp(gintSortKensu)
                    ReDim Preserve gintJuni(gintSortKensu)
                    ReDim Preserve gintJunban(gintSortKensu)
                    gintJunban(gintSortKensu) = intD
                    gdblHikaku(gintSortKensu) = Val(gudtUTokui.strCode)
                    gcoSort()
                End If
            Loop
        End If
        FileClose()
        pbrProg2.Value = pbrProg2.Maximum

        '見出し
        strSql = "期間=" & txtInput2.Text & " ～ " & txtInput3.Text
        strSql = strSql & "     請求先範囲=" & txtInput0.Text & " ～ " & txtInput1.Text
        If txtInput4.Text <> "" Then
            strSql = strSql & "     締日=" & txtInput4.Text
        End If
        If txtInput5.Text <> "" Then
            strSql = strSql & "     回収日=" & txtInput5.Text
        End If
        ' The leading apostrophe makes Excel store the value as text; the code and name cells
        ' below use it too, so codes keep leading zeros.
        xlsWorksheet.Range("A3").Value = "'" & strSql

        ' Data rows start at 5 because intRow is advanced before each write.
        intRow = 4
        '出力処理
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        If gintSortKensu > 0 Then
            pbrProg3.Maximum = gintSortKensu
            intD = 0
            Do Until intD = gintSortKensu
                intD = intD + 1
                pbrProg3.Value = intD
                ' intJunban is the customer record number of the intD-th sorted row, used for both
                ' the Tmp and customer files.
                intJunban = gintJunban(gintJuni(intD))
                FileGet(1, gudtTemp, intJunban)
                gStrucDim()
                gudtUTokui.strName = ""        'Vista対応
                FileGet(2, gudtUTokui, intJunban)

                '[合計] レコードが0(売上なし)の場合SKIP
                dblKin = gudtUTokui.dblKin2 + gdblTmp(11)
                If dblKin <> 0 Or gdblTmp(0) <> 0 Then
                    intRow = intRow + 1
                    xlsWorksheet.Range("A" & intRow).Value = "'" & Trim(gudtUTokui.strCode)
                    xlsWorksheet.Range("B" & intRow).Value = "'" & Trim(gudtUTokui.strName)
                    ' Cells receive Format strings such as 1,234; C is the combined amount, E is C
                    ' minus gdblTmp(1), F sums slots 2 to 5, and H is E plus F plus G. For example
                    ' C 10,000, D 500, F 2,000 and G 160 give E 9,500 and H 11,660.
                    xlsWorksheet.Range("C" & intRow).Value = Format(dblKin, "###,##0")
                    xlsWorksheet.Range("D" & intRow).Value = Format(gdblTmp(1), "###,##0")
                    xlsWorksheet.Range("E" & intRow).Value = Format(dblKin - gdblTmp(1), "###,##0")
                    xlsWorksheet.Range("F" & intRow).Value = Format(gdblTmp(2) + gdblTmp(3) + gdblTmp(4) + gdblTmp(5), "###,##0")
                    xlsWorksheet.Range("G" & intRow).Value = Format(gdblTmp(9), "###,##0")
                    xlsWorksheet.Range("H" & intRow).Value = Format(dblKin - gdblTmp(1) + gdblTmp(2) + gdblTmp(3) + gdblTmp(4) + gdblTmp(5) + gdblTmp(9), "###,##0")
                    xlsWorksheet.Range("I" & intRow).Value = Format(gdblTmp(7), "###,##0")
                    xlsWorksheet.Range("J" & intRow).Value = Format(gdblTmp(8), "###,##0")
                End If
                My.Application.DoEvents()
                If mblnStop = True Then
                    strMsg = "処理を中断しました。"
                    GoTo btnF3_Click_Err
                End If
            Loop
        End If
        FileClose()
        ' A total row is added only when intRow exceeds 5, that is with two or more data rows; a
        ' single row at 5 gets neither total nor borders. With three rows the total goes on row 8
        ' as =SUM(C5:C7) through =SUM(J5:J7), since 10 + 64 gives J.
        If intRow > 5 Then
            '合計行
            intRow = intRow + 1
            xlsWorksheet.Range("B" & intRow).Value = "'合計"
            For intI = 3 To 10
                strColumn = Chr(intI + 64)            'intI=3のときstrColumnにはCが設定されます
                xlsWorksheet.Range(strColumn & intRow).Value = "=SUM(" & strColumn & "5:" & strColumn & intRow - 1 & ")"
                xlsWorksheet.Range(strColumn & intRow).NumberFormat = "###,##0"
            Next
        End If
        If intRow > 5 Then
            ' Borders span the data rows and the total row: thin outside and between columns,
            ' hairline at the top and between rows.
            xlsWorksheet.Range("A5:J" & intRow).Select()
            With xlsExcel.Selection
                .Borders(gcxlEdgeLeft).Weight = gcxlThin
                .Borders(gcxlEdgeTop).Weight = gcxlHairline
                .Borders(gcxlEdgeBottom).Weight = gcxlThin
                .Borders(gcxlEdgeRight).Weight = gcxlThin
                .Borders(gcxlInsideVertical).Weight = gcxlThin
                .Borders(gcxlInsideHorizontal).Weight = gcxlHairline
            End With
        End If
        FileClose()
        xlsWorksheet.Select()
        xlsWorksheet.Range("A4").Select()
        ' Settings are restored before Save so the workbook is saved with automatic calculation,
        ' which also evaluates the SUM formulas.
        xlsExcel.EnableEvents = True
        xlsExcel.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        xlsExcel.ScreenUpdating = True
        xlsWorkbook.Save()
        xlsExcel.Visible = True
        ' The caption is set to the same text that AppActivate searches for, bringing the Excel
        ' window to the front.
        xlsExcel.ActiveWindow.Caption = "得意先集計表.xlsx"
        AppActivate("得意先集計表.xlsx")
        xlsExcel = Nothing
        xlsWorkbook = Nothing
        xlsWorksheet = Nothing
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        pbrProg3.Visible = False

        For intI = 0 To 5
            mctlInput(intI).Enabled = True
        Next
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()
        Exit Sub

btnF3_Click_Err:
        ' Reached on runtime errors and on abort; FileClose without arguments closes every file
        ' still open from the step that stopped.
        FileClose()

        MsgBox(strMsg, MsgBoxStyle.Critical)
        ' Once the workbook is open, it is closed without prompts and Excel quits, discarding the
        ' partial sheet; progress bars and inputs are then reset as on success.
        If strMsg <> "既にＥＸＣＥＬが起動しています。" Then
            xlsExcel.DisplayAlerts = False
            xlsWorkbook.Close()
            xlsExcel.Application.Quit()
            xlsWorkbook = Nothing
            xlsWorksheet = Nothing
            xlsExcel = Nothing
        End If
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        pbrProg3.Visible = False

        For intI = 0 To 5
            mctlInput(intI).Enabled = True
        Next
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()

    End Sub

    ''' <summary>
    ''' Adds each sales line of the file open as #4 into the Tmp record (#1) of its billing customer
    ''' intSeikyu, reading and rewriting that record per line; intProg picks which progress bar
    ''' moves. Both files have to be open before the call and intSeikyu has to be a valid Tmp record
    ''' number. Returns True only when mblnStop ended the loop early.
    ''' </summary>
    Private Function mblnSyuKei001(ByVal intProg As Integer) As Boolean
        '   *---------------------------------------------------------------*
        '   *   機能  : 集計処理                                            *
        '   *---------------------------------------------------------------*
        Dim intD As Integer
        Dim dblTemp As Double
        Dim blnCancel As Boolean

        blnCancel = False

        ' An empty file skips the loop and returns False.
        If LOF(4) / Len(gudtUriDen) > 0 Then
            If intProg = 0 Then
                pbrProg0.Maximum = LOF(4) / Len(gudtUriDen)
            Else
                pbrProg1.Maximum = LOF(4) / Len(gudtUriDen)
            End If
            intD = 0
            ' The bound is recomputed on each pass from the file length.
            Do Until intD = LOF(4) / Len(gudtUriDen)
                intD = intD + 1
                If intProg = 0 Then
                    pbrProg0.Value = intD
                Else
                    pbrProg1.Value = intD
                End If
                FileGet(4, gudtUriDen, intD)
                gudtUriDen.strTeki = Trim(gudtUriDen.strTeki)
                ' Lines without a customer or billing customer, or dated after mintDate2, are
                ' ignored; earlier lines go to gdblTmp(11) and the rest to the period columns.
                If gudtUriDen.intTokui > 0 And gudtUriDen.intSeikyu > 0 Then
                    If gudtUriDen.intHi1 <= mintDate2 Then
                        ' The line amount is rounded away from zero: srtHasu/10 plus 0.009 is
                        ' added to its magnitude before Fix. With quantity 3 and price 333.5 the
                        ' product is 1000.5; srtHasu 5 gives Fix(1001.009) = 1001, srtHasu 0 gives
                        ' 1000, and a negative product gives -1001 or -1000 the same way.
                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                            dblTemp = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            dblTemp = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                        FileGet(1, gudtTemp, gudtUriDen.intSeikyu)
                        gStrucDim()

                        If gudtUriDen.intHi1 < mintDate1 Then
                            ' When intSyo is negative the unit price itself is used instead of the
                            ' rounded amount, subtracted before the period and added to gdblTmp(1)
                            ' inside it.
                            If gudtUriDen.intSyo < 0 Then
                                gdblTmp(11) = gdblTmp(11) - gudtUriDen.dblUtanka
                            Else
                                gdblTmp(11) = gdblTmp(11) + dblTemp
                            End If
                        Else
                            ' Marks the customer as active in the period, which keeps it in the
                            ' report even if its amounts net to zero.
                            gdblTmp(0) = 1
                            If gudtUriDen.intSyo < 0 Then
                                gdblTmp(1) = gdblTmp(1) + gudtUriDen.dblUtanka
                            Else
                                Dim blnFlag As Boolean
                                blnFlag = False
                                ' Tax-inclusive lines: a trailing asterisk sends the amount to
                                ' gdblTmp(5) with its 8/108 tax portion to gdblTmp(8), otherwise
                                ' to gdblTmp(4) with the sngTax/(sngTax+100) portion to
                                ' gdblTmp(7), both rounded like dblTemp. For 1080 the 8/108
                                ' portion is 80, and Fix(80.009) stays 80 when srtHasu is 0.
                                If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 2) = "税込" Then
                                    If Microsoft.VisualBasic.Right(gudtUriDen.strTeki, 1) = "*" Then
                                        gdblTmp(5) = gdblTmp(5) + dblTemp
                                        If dblTemp < 0 Then
                                            gdblTmp(8) = gdblTmp(8) + Fix(dblTemp * 8 / 108 - gudtSettei.srtHasu / 10 - 0.009)
                                        Else
                                            gdblTmp(8) = gdblTmp(8) + Fix(dblTemp * 8 / 108 + gudtSettei.srtHasu / 10 + 0.009)
                                        End If
                                    Else
                                        gdblTmp(4) = gdblTmp(4) + dblTemp
                                        If dblTemp < 0 Then
                                            gdblTmp(7) = gdblTmp(7) + Fix(dblTemp * gudtSettei.sngTax / (gudtSettei.sngTax + 100) - gudtSettei.srtHasu / 10 - 0.009)
                                        Else
                                            gdblTmp(7) = gdblTmp(7) + Fix(dblTemp * gudtSettei.sngTax / (gudtSettei.sngTax + 100) + gudtSettei.srtHasu / 10 + 0.009)
                                        End If
                                    End If
                                    blnFlag = True
                                End If
                                ' Checked independently of the prefix above; a tax line goes to
                                ' gdblTmp(9) and, by its prefix, also to the 8% total gdblTmp(8)
                                ' or to gdblTmp(7).
                                If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 3) = "消費税" Then
                                    gdblTmp(9) = gdblTmp(9) + dblTemp
                                    If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 5) = "消費税8%" Then
                                        gdblTmp(8) = gdblTmp(8) + dblTemp
                                    Else
                                        gdblTmp(7) = gdblTmp(7) + dblTemp
                                    End If
                                    blnFlag = True
                                End If
                                ' Lines matching neither prefix are split by a trailing asterisk
                                ' into gdblTmp(3) or gdblTmp(2).
                                If blnFlag = False Then
                                    If Microsoft.VisualBasic.Right(gudtUriDen.strTeki, 1) = "*" Then
                                        gdblTmp(3) = gdblTmp(3) + dblTemp
                                    Else
                                        gdblTmp(2) = gdblTmp(2) + dblTemp
                                    End If
                                End If
                            End If
                        End If
                        ' gudtTemp is rebuilt from gdblTmp and written back to the same record
                        ' before the next line reads it again.
                        gDimStruc()
                        FilePut(1, gudtTemp, gudtUriDen.intSeikyu)
                    End If
                End If
                My.Application.DoEvents()
                ' Lines already added stay written; the caller then abandons the whole run.
                If mblnStop = True Then
                    blnCancel = True
                    Exit Do
                End If
            Loop
        End If

        mblnSyuKei001 = blnCancel

    End Function

End Class
