''' <summary>
''' Collects a customer code range, a date range and an optional search text, then writes matching
''' sales detail lines into an Excel copy of a template workbook. Each text box's edit only sticks
''' when confirmed with Enter; otherwise mResetGotFocus restores its old text when focus moves on.
''' The dates confirmed with Enter are kept in mintDate1 and mintDate2, and F3 appears only while
''' they form a valid range. btnF3_Click scans one sales file per year and then a final file through
''' mblnSyuKei001, which shares a running row number and the stop flag with it.
''' </summary>
Public Class frmExcel05
    Dim mctlInput(4) As TextBox
    Dim mctlControl As Control
    Dim mstrChangeInput As String
    Dim mblnChangeInput As Boolean
    Dim mintHelpScn As Integer
    Dim mblnStop As Boolean
    Dim mintDate1 As Integer
    Dim mintDate2 As Integer

    Private Sub frmExcel05_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intI As Integer

        For intI = 0 To 4
            mctlInput(intI) = New TextBox
        Next

        'テキスト変数の初期化
        mctlInput(0) = txtInput0
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2
        mctlInput(3) = txtInput3
        mctlInput(4) = txtInput4

        'テキストのイベント設定
        For intI = 0 To 4
            ' All five boxes share one GotFocus and one KeyDown handler, which tell the boxes
            ' apart by name or by TabIndex.
            AddHandler mctlInput(intI).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(intI).KeyDown, AddressOf mctlInput_KeyDown
        Next
    End Sub

    Private Sub frmExcel05_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intI As Integer

        ' A code left in gstrCode while a lookup field is marked is written into that field. Then
        ' the shared values are cleared and Enter is sent, so the normal Enter handling confirms
        ' the field and moves on.
        If gstrCode <> "" And mintHelpScn > 0 Then
            If mintHelpScn = 1 Then txtInput0.Text = gstrCode
            If mintHelpScn = 2 Then txtInput1.Text = gstrCode

            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0

            Application.DoEvents()
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If

        ' Must run before anything reads ActiveControl here: it settles the box being left and
        ' remembers this box's text.
        Call mResetGotFocus(sender, e)
        ' Relies on each box's name ending in its array position, 0 to 4.
        intI = Val(Microsoft.VisualBasic.Right(Me.ActiveControl.Name, 1))

        If DirectCast(sender, System.Windows.Forms.TextBox).Name = "txtInput0" Then
            lblHelpMsg.Text = "得意先開始範囲を得意先コードで指定して下さい。"
            mintHelpScn = 1
        End If

        If DirectCast(sender, System.Windows.Forms.TextBox).Name = "txtInput1" Then
            lblHelpMsg.Text = "得意先終了範囲を得意先コードで指定して下さい。"
            mintHelpScn = 2
        End If

        If DirectCast(sender, System.Windows.Forms.TextBox).Name = "txtInput2" Then lblHelpMsg.Text = "開始日付を入力して下さい。"
        If DirectCast(sender, System.Windows.Forms.TextBox).Name = "txtInput3" Then lblHelpMsg.Text = "終了日付を入力して下さい。"
        If DirectCast(sender, System.Windows.Forms.TextBox).Name = "txtInput4" Then lblHelpMsg.Text = "商品検索を指定して下さい。"

        '参照ボタンの表示
        If intI = 0 Or intI = 1 Then
            btnF5.Visible = True
        Else
            btnF5.Visible = False
        End If

        ' A start date of 0 (never confirmed) still passes, but an end date must have been
        ' confirmed and must not precede the start.
        If mintDate2 > 0 And mintDate1 <= mintDate2 Then
            btnF3.Visible = True
        Else
            btnF3.Visible = False
        End If

        mctlInput(intI).SelectAll()
    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim index As Integer
        Dim intWork As Integer

        ' index stays 0 when the active control is not a text box. The moves below rely on each
        ' box's TabIndex equalling its array position.
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            index = Me.ActiveControl.TabIndex
        End If

        If e.KeyCode = Keys.Enter Then
            Select Case Me.ActiveControl.Name
                Case "txtInput2"
                    intWork = gintDate6(txtInput2.Text)
                    ' A zero result leaves focus in the box without reformatting or storing the
                    ' date, so the date is not confirmed.
                    If intWork = 0 Then Exit Sub
                    txtInput2.Text = gstrDate6(intWork)
                    mintDate1 = intWork
                Case "txtInput3"
                    intWork = gintDate6(txtInput3.Text)
                    If intWork = 0 Then Exit Sub
                    txtInput3.Text = gstrDate6(intWork)
                    mintDate2 = intWork
                Case "txtInput4"
                    ' The last field wraps to the first instead of stepping past the end of the
                    ' array.
                    mblnChangeInput = True
                    txtInput0.Focus()
                    Exit Sub
                Case Else
            End Select
            ' Setting this before moving focus tells mResetGotFocus to keep the edited text rather
            ' than restore it.
            mblnChangeInput = True
            mctlInput(index + 1).Focus()
        End If

        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            ' Up and Down cycle through the five boxes, wrapping at both ends. Escape clears the
            ' active box.
            If e.KeyCode = Keys.Up Then
                If DirectCast(sender, System.Windows.Forms.TextBox).Name = "txtInput0" Then
                    mctlInput(4).Focus()
                Else
                    mctlInput(index - 1).Focus()
                End If
            End If

            If e.KeyCode = Keys.Down Then
                If Me.ActiveControl.Name = "txtInput4" Then
                    mctlInput(0).Focus()
                Else
                    mctlInput(index + 1).Focus()
                End If
            End If

            If e.KeyCode = Keys.Escape Then
                Me.ActiveControl.Text = ""
            End If
        End If
    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' During a run the button carries the stop caption. The click only raises mblnStop, which
        ' mblnSyuKei001 checks after each record.
        If btnF1.Text = "処理中止" Then
            mblnStop = True
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub frmExcel05_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Enter を検出しないなら (Tabstop = True)
        If e.KeyCode = Keys.F1 Then
            btnF1.Focus()
            btnF1_Click(sender, e)
        End If

        ' F3 and F5 act only while their buttons are visible, so the keys follow the same rules
        ' GotFocus applies.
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

    Private Sub frmExcel05_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter key presses as handled so the character goes no further.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        frmUTokui_h.ShowDialog()
        ' Focus goes back to the field the lookup was opened for, and GotFocus then picks up any
        ' code the dialog left in gstrCode.
        If mintHelpScn = 1 Then
            txtInput0.Focus()
        Else
            txtInput1.Focus()
        End If
    End Sub

    Private Sub mResetGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An edit left without pressing Enter is discarded by restoring the text the box had when
        ' it got focus.
        If TypeOf mctlControl Is TextBox Then
            If mblnChangeInput = False Then mctlControl.Text = mstrChangeInput
        End If

        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False
    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim intI As Integer
        Dim strEXCEL As String
        Dim strTemp As String
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim strErrMsg As String
        Dim intFile As Integer
        Dim intDateF As Integer
        Dim intDateT As Integer
        Dim intRow As Integer

        ' Any runtime error, as well as a stop, ends at btnF3_Click_Exit.
        On Error GoTo btnF3_Click_Exit
        ' The date boxes show the dates confirmed with Enter, which the run uses.
        txtInput2.Text = gstrDate6(mintDate1) : txtInput3.Text = gstrDate6(mintDate2)

        '汎用テキスト使用不可(txtMsg)汎用ボタン使用不可(エンター無効)
        For intI = 0 To 4
            mctlInput(intI).Enabled = False
            mctlInput(intI).BackColor = mctlInput(intI).BackColor
        Next

        lblHelpMsg.Text = "処理中"
        mblnStop = False
        btnF1.Text = "処理中止"
        btnF3.Visible = False
        btnF5.Visible = False

        '進行状況表示
        pbrProg0.Visible = True
        pbrProg1.Visible = True
        pbrProg2.Visible = True

        pbrProg0.Value = 0
        pbrProg1.Value = 0
        pbrProg2.Value = 0

        btnF1.Focus()
        Application.DoEvents()

        '変数初期化
        strErrMsg = "既にＥＸＣＥＬが起動しています。"

        'ファイルのコピー
        strTemp = gstrMfd & "売上明細Tmp.xlsx"
        strEXCEL = gstrExcelDrv & "売上明細一覧表.xlsx"

        ' The template is copied over the output file on every run, so each run starts from a
        ' fresh workbook.
        FileCopy(strTemp, strEXCEL)

        'EXCEL起動
        xlApp = CreateObject("Excel.Application")
        xlBook = xlApp.Workbooks.Open(strEXCEL)
        xlSheet = xlBook.Worksheets(1)
        ' Once the book is open, an error is no longer Excel's start and Excel is closed.
        strErrMsg = "エラー"
        ' Events, calculation and screen updates stay off while rows are written and are restored
        ' only on success. The error path quits Excel instead.
        xlApp.EnableEvents = False
        xlApp.Calculation = Microsoft.Office.Interop.Excel.XlCalculation.xlCalculationManual
        xlApp.ScreenUpdating = False

        xlSheet.Select()
        xlSheet.Range("A2").Value = "売上先範囲:" & txtInput0.Text & "～" & txtInput1.Text
        xlSheet.Range("A3").Value = "'日付範囲:" & txtInput2.Text & "～" & txtInput3.Text

        ' mblnSyuKei001 adds one before writing each line, so details start at row 5, below the
        ' headings in A2 and A3.
        intRow = 4

        '処理年の計算
        intDateF = Val(Microsoft.VisualBasic.Left(Trim(Math.Max(mintDate1, gintDate6("000101"))), 4))
        intDateT = Val(Microsoft.VisualBasic.Left(Trim(mintDate2), 4))

        pbrProg0.Maximum = intDateT - intDateF + 1
        For intFile = intDateF To intDateT

            pbrProg0.Value = intFile - intDateF + 1

            'ファイルオープン
            FileOpen(1, gDbUriDen & Microsoft.VisualBasic.Right(Trim(intFile), 3), OpenMode.Random, , , Len(gudtUriDen))
            FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))

            '売上明細一覧表出力
            If mblnSyuKei001(1, intRow, xlSheet) Then
                strErrMsg = "処理を中断しました。"
                GoTo btnF3_Click_Exit
            End If

            'ファイルクローズ
            FileClose()

            pbrProg1.Value = pbrProg1.Maximum
        Next intFile
        pbrProg0.Value = pbrProg0.Maximum

        ' After the yearly files, one more file is scanned, with its progress shown on the third
        ' bar.
        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))

        If mblnSyuKei001(2, intRow, xlSheet) Then
            strErrMsg = "処理を中断しました。"
        Else
            FileClose()
            pbrProg2.Value = pbrProg2.Maximum

            ' intRow above 5 means at least two detail rows were written. With rows 5 to 9 filled,
            ' the total goes in row 10 as =sum(G5:G9). With one row or none, no total or borders
            ' are added.
            If intRow > 5 Then
                intRow = intRow + 1

                xlSheet.Range("B" & intRow).Value = "売上合計"
                xlSheet.Range("G" & intRow).Value = "=sum(G5:G" & Trim(intRow - 1) & ")"
            End If

            If intRow > 5 Then
                ' The border range takes in the total row, which then gets a thin top edge to set
                ' it apart from the details.
                xlSheet.Range("A5:G" & intRow).Select()
                With xlApp.Selection
                    .Borders(gcxlEdgeLeft).Weight = gcxlThin
                    .Borders(gcxlEdgeTop).Weight = gcxlHairline
                    .Borders(gcxlEdgeBottom).Weight = gcxlThin
                    .Borders(gcxlEdgeRight).Weight = gcxlThin
                    .Borders(gcxlInsideVertical).Weight = gcxlThin
                    .Borders(gcxlInsideHorizontal).Weight = gcxlHairline
                End With

                xlSheet.Range("A" & intRow & ":G" & intRow).Select()
                With xlApp.Selection
                    .Borders(gcxlEdgeTop).Weight = gcxlThin
                End With
            End If

            xlSheet.Select()
            xlSheet.Range("A4").Select()

            xlApp.EnableEvents = True
            xlApp.Calculation = Microsoft.Office.Interop.Excel.XlCalculation.xlCalculationAutomatic
            xlApp.ScreenUpdating = True

            ' The workbook is saved and shown, and only the references are dropped, so Excel stays
            ' open for the user.
            xlBook.Save()
            xlApp.Visible = True
            xlApp.ActiveWindow.Caption = "売上明細一覧表.xlsx"
            AppActivate("売上明細一覧表.xlsx")

            xlApp = Nothing
            xlBook = Nothing
            xlSheet = Nothing

            '処理終了時に処理中止 →終了に戻す
            pbrProg0.Visible = False
            pbrProg1.Visible = False
            pbrProg2.Visible = False

            For intI = 0 To 4
                mctlInput(intI).Enabled = True
            Next

            btnF1.Text = "終了(F1)"
            txtInput0.Focus()

            Exit Sub
        End If

btnF3_Click_Exit:
        FileClose()

        MsgBox(strErrMsg, vbCritical)

        ' A stop or an error after the book opened changes strErrMsg, so the workbook is closed
        ' without saving and Excel is quit.
        If Not strErrMsg = "既にＥＸＣＥＬが起動しています。" Then
            xlApp.DisplayAlerts = False
            xlBook.Close()
            xlApp.Application.Quit()

            xlBook = Nothing
            xlSheet = Nothing
            xlApp = Nothing
        End If

        '処理終了時に処理中止 →終了に戻す
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False

        For intI = 0 To 4
            mctlInput(intI).Enabled = True
        Next

        btnF1.Text = "終了(F1)"
        txtInput0.Focus()
    End Sub

    ''' <summary>
    ''' Reads every record of file 1 in order, filters it, looks up the customer in file 2 by the
    ''' record's intTokui as record number, and writes one sheet row per match. intRow is ByRef so
    ''' rows continue across calls. Returns True only when a stop was requested.
    ''' </summary>
    Private Function mblnSyuKei001(ByVal intProg As Integer, ByRef intRow As Integer, ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet) As Boolean
        Dim blnErr As Boolean
        Dim dblKingaku As Double

        mblnSyuKei001 = False

        ' The record count is file length divided by record length. An empty file writes nothing
        ' and returns False.
        If (LOF(1) / Len(gudtUriDen)) > 0 Then
            If intProg = 1 Then
                pbrProg1.Maximum = LOF(1) / Len(gudtUriDen)
            Else
                pbrProg2.Maximum = LOF(1) / Len(gudtUriDen)
            End If

            '売上伝票ファイルループ
            Dim lngI As Integer = 0
            Do Until lngI = LOF(1) / Len(gudtUriDen)
                lngI = lngI + 1

                If intProg = 1 Then
                    pbrProg1.Value = lngI
                Else
                    pbrProg2.Value = lngI
                End If

                FileGet(1, gudtUriDen, lngI)

                blnErr = False

                ' A record is dropped if intSyo is negative, the customer or intSeikyu is zero, or
                ' the date lies outside the confirmed range. With search text given, the text must
                ' appear in strTeki and strTeki must not start with a space.
                If gudtUriDen.intSyo < 0 Then blnErr = True
                If gudtUriDen.intTokui = 0 Then blnErr = True
                If gudtUriDen.intSeikyu = 0 Then blnErr = True
                If gudtUriDen.intHi1 < mintDate1 Then blnErr = True
                If gudtUriDen.intHi1 > mintDate2 Then blnErr = True
                If Trim(txtInput4.Text) <> "" Then
                    If InStr(gudtUriDen.strTeki, Trim(txtInput4.Text)) <= 0 Then
                        blnErr = True
                    End If

                    If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 1) = " " Then
                        blnErr = True
                    End If
                End If

                If Not blnErr Then
                    gudtUTokui.strCode = "" : gudtUTokui.strNa = ""

                    FileGet(2, gudtUTokui, gudtUriDen.intTokui)

                    blnErr = False
                    ' Codes are compared as numbers through Val, so "100" to "200" accepts code
                    ' "150". An empty end box gives 0 and excludes every positive code.
                    If Val(txtInput0.Text) > Val(gudtUTokui.strCode) Then blnErr = True
                    If Val(txtInput1.Text) < Val(gudtUTokui.strCode) Then blnErr = True

                    If Not blnErr Then
                        '金額計算
                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                            dblKingaku = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            dblKingaku = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                        End If

                        '出力処理
                        intRow = intRow + 1
                        ' The leading apostrophe makes Excel keep the value as text instead of
                        ' turning it into a number or date.
                        xlSheet.Range("A" & intRow).Value = "'" & Trim(gudtUTokui.strCode)
                        xlSheet.Range("B" & intRow).Value = "'" & Trim(gudtUTokui.strNa)
                        xlSheet.Range("C" & intRow).Value = "'" & gstrDate8(gudtUriDen.intHi1)
                        xlSheet.Range("D" & intRow).Value = "'" & Trim(gudtUriDen.strTeki)
                        ' Whole quantities get no decimals and others get one. With "###,###" a
                        ' value of 0 formats as an empty cell.
                        If gudtUriDen.sngSuryo = Fix(gudtUriDen.sngSuryo) Then
                            xlSheet.Range("E" & intRow).Value = Format(gudtUriDen.sngSuryo, "###,###")
                        Else
                            xlSheet.Range("E" & intRow).Value = Format(gudtUriDen.sngSuryo, "###,##0.0")
                        End If
                        xlSheet.Range("F" & intRow).Value = Format(gudtUriDen.dblUtanka, "###,###")
                        xlSheet.Range("G" & intRow).Value = Format(dblKingaku, "###,###")
                    End If
                End If

                ' DoEvents lets a click on the stop button run, and the flag is checked after
                ' every record.
                Application.DoEvents()
                If mblnStop Then
                    mblnSyuKei001 = True
                    Exit Do
                End If
            Loop
        End If
    End Function

End Class
