' Builds an Excel payment detail list from a customer-code range, a date range and an optional
' payment category entered in five text boxes. The boxes share one GotFocus and one KeyDown
' handler: Enter checks and reformats dates and the category into mintDate1, mintDate2 and
' mintKubun, and F5 opens a lookup dialog whose code, found in gstrCode, is written back when
' focus returns. F3 copies a template workbook and writes headers from the category master. It
' then scans a series of sales files and a final "DAT" file through mblnSyuKei001, which appends
' one row per matching payment, and finally adds totals and borders. F1 closes the form, or while
' a run is active sets a stop flag that the scan loop checks.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Public Class frmExcel06
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The box that had focus before, with its text on entry kept in mstrChangeInput;
	''' mResetGotFocus puts that text back unless mblnChangeInput was set by Enter.
	''' </summary>
	Private mctlControl As System.Windows.Forms.Control
	''' <summary>
	''' Index matches the last digit of each box name, which GotFocus relies on to find the box from
	''' Me.ActiveControl.
	''' </summary>
	Private mctlInput(4) As System.Windows.Forms.TextBox
	Private mstrChangeInput As String
	Private mblnChangeInput As Boolean
	''' <summary>
	''' Selects which lookup F5 opens and which box receives a returned code: 1 start customer, 2
	''' end customer, 4 category; reset to 0 once a code is applied.
	''' </summary>
	Private mintHelpScn As Integer
	''' <summary>
	''' Set by F1 during a run and checked by mblnSyuKei001 after each record.
	''' </summary>
	Private mblnStop As Boolean
	''' <summary>
	''' Date values from gintDate6, stored only when Enter accepts them; these, not the box text,
	''' bound the scan and decide whether F3 is shown.
	''' </summary>
	Private mintDate1 As Integer 
	Private mintDate2 As Integer
	''' <summary>
	''' Category from gintNKubun; 0 disables the category filter in mblnSyuKei001.
	''' </summary>
	Private mintKubun As Integer


Private Sub frmExcel06_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To 4
            mctlInput(i) = New System.Windows.Forms.TextBox
        Next i
        mctlInput(0) = Me.txtInput0
        mctlInput(1) = Me.txtInput1
        mctlInput(2) = Me.txtInput2
        mctlInput(3) = Me.txtInput3
        mctlInput(4) = Me.txtInput4
        ' Every box gets the same handlers, so field-specific behaviour is chosen inside them by
        ' control name.
        For i = 0 To 4
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
        Next i
    End Sub
    Private Sub frmExcel06_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    '次フィールドに移った時、使用不能ファンクションを使用不能にする
	Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		' On return from a lookup, a pending code goes into the box for mintHelpScn and a
		' simulated Enter confirms it through KeyDown, just like typed input; the rest of the
		' handler is skipped for this focus.
		If (gstrCode <> "") And mintHelpScn > 0 Then
			If mintHelpScn = 1 Then
				Me.txtInput0.Text = gstrCode
			End If
			If mintHelpScn = 2 Then
				Me.txtInput1.Text = gstrCode
			End If
            If mintHelpScn = 4 Then
                Me.txtInput4.Text = gstrCode
            End If
			gstrCode = ""
			mintHelpScn = 0
			gintRecode = 0
            ' Lets the new text settle before the Enter keystroke is queued.
            My.Application.DoEvents()
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If
		' Must run before the new help message so the previous box can be restored and the new
		' box's entry text recorded.
		Call mResetGotFocus(sender, e)
		'次の数字入力へ
        Dim intField As Integer = CInt(Val(VB.Right(Me.ActiveControl.Name, 1)))
        If CType(sender, TextBox).Name = "txtInput0" Then
            Me.lblHelpMsg.Text = "得意先開始範囲を得意先コードで指定して下さい。"
            mintHelpScn = 1
        End If
		If CType(sender, TextBox).Name = "txtInput1" Then
			Me.lblHelpMsg.Text = "得意先終了範囲を得意先コードで指定して下さい。"
			mintHelpScn = 2
        End If

		If CType(sender, TextBox).Name = "txtInput2" Then Me.lblHelpMsg.Text = "開始日付を入力して下さい。"
		If CType(sender, TextBox).Name = "txtInput3" Then Me.lblHelpMsg.Text = "終了日付を入力して下さい。"
		If CType(sender, TextBox).Name = "txtInput4" Then
            Me.lblHelpMsg.Text = "入金区分を入金区分コードで指定して下さい。"
            mintHelpScn = 4
        End If
		' Only the two customer boxes and the category box have lookups, so F5 is offered only
		' there.
		If intField = 0 Or intField = 1 Or intField = 4 Then
            Me.btnF5.Visible = True
        Else
            Me.btnF5.Visible = False
		End If

        ' Example: mintDate1 = 0 (start never confirmed) and mintDate2 > 0 still shows F3, because
        ' 0 <= mintDate2.
        If mintDate2 > 0 And mintDate1 <= mintDate2 Then
            Me.btnF3.Visible = True
        Else
            Me.btnF3.Visible = False
		End If
		' Selecting all makes typing replace the current value.
		mctlInput(intField).SelectAll()
	End Sub
	'移動キー制御
	Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		'入力不正の場
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Dim intRed As Integer
			Select Case Me.ActiveControl.Name
				Case "txtInput2"
                    '年月日加工
                    intRed = gintDate6(txtInput2.Text)
                    ' An invalid date (0) leaves focus and mblnChangeInput unchanged, so leaving
                    ' the box without a valid Enter restores its old text.
                    If intRed = 0 Then Exit Sub
                    txtInput2.Text = gstrDate6(intRed)
                    mintDate1 = intRed

                Case "txtInput3"
                    intRed = gintDate6(txtInput3.Text)
                    If intRed = 0 Then Exit Sub
                    txtInput3.Text = gstrDate6(intRed)
                    mintDate2 = intRed
                Case "txtInput4"
                    ' The box and label are then rewritten from gudtKubun's code and name.
                    mintKubun = gintNKubun(Me.txtInput4.Text)
                    Me.txtInput4.Text = Trim(gudtKubun.strCode)
                    Me.lblKubun.Text = Trim(gudtKubun.strNa)

            End Select
            ' Marks the value as accepted so mResetGotFocus keeps it, then moves to the next box.
            mblnChangeInput = True
			SendKeys.Send("{tab}")
		End If
		If UCase(VB.TypeName(Me.ActiveControl)) = "TEXTBOX" Then
			'上下キーorファンクションキー
			If e.KeyCode = System.Windows.Forms.Keys.Up Then
                If CType(sender, TextBox).Name = "txtInput0" Then
                    mctlInput(4).Focus()
                Else
                    SendKeys.Send("+{tab}")
                End If
            End If
            If e.KeyCode = System.Windows.Forms.Keys.Down Then
                If Me.ActiveControl.Name = "txtInput4" Then
                    mctlInput(0).Focus()
                Else
                    SendKeys.Send("{tab}")
                End If
            End If
            ' Escape clears the box; without a later Enter the old text comes back when focus
            ' leaves.
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.ActiveControl.Text = ""
		End If
	End Sub

    '終了処理
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' The caption is switched to the stop label by btnF3_Click, so the same button stops a run
        ' instead of closing.
        If btnF1.Text = "処理中止" Then
            mblnStop = True
        Else
            Me.Close()
        End If
	End Sub
	'メニュー移動キー制御

	Private Sub frmExcel06_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Me.btnF1.Focus()
            Call btnF1_Click(sender, e)
        End If
        ' F3 and F5 act only while their buttons are visible, so keys cannot start a hidden
        ' action.
        If Me.btnF3.Visible = True Then
            If e.KeyCode = System.Windows.Forms.Keys.F3 Then
                Me.btnF3.Focus()
                Call btnF3_Click(sender, e)
            End If
        End If

        If Me.btnF5.Visible = True Then
            If e.KeyCode = System.Windows.Forms.Keys.F5 Then
                Me.btnF5.Focus()
                Call btnF5_Click(sender, e)
            End If
        End If
    End Sub

	Private Sub frmExcel06_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		' Enter is already handled in KeyDown; marking the character handled stops further
		' processing of it.
		If e.KeyChar = Chr(Keys.Enter) Then
			e.Handled = True
		End If
	End Sub
	
	'参照処理
	Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click
        ' Refocusing the box afterwards raises GotFocus, which applies any code left in gstrCode.
        Select Case mintHelpScn
            Case 1
                Call frmUTokui_h.ShowDialog()
                txtInput0.Focus()
            Case 2
                Call frmUTokui_h.ShowDialog()
                txtInput1.Focus()
            Case 4
                Call frmNyukin_h.ShowDialog()
                txtInput4.Focus()
        End Select
    End Sub

	'使用不能ファンクションの制御
	Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		'入力モードに依り制御
		If TypeOf (mctlControl) Is System.Windows.Forms.TextBox Then
			If mblnChangeInput = False Then
				mctlControl.Text = mstrChangeInput
			End If
		End If
		
		mctlControl = Me.ActiveControl
		mstrChangeInput = Me.ActiveControl.Text
		mblnChangeInput = False
	End Sub

    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' Errors jump to the error block, which shows strMsgOpen; its value also tells that block
        ' whether the workbook is open.
        On Error GoTo btnF3_Click_Error
        ' The date boxes show the dates confirmed with Enter, which the run uses.
        txtInput2.Text = gstrDate6(mintDate1) : txtInput3.Text = gstrDate6(mintDate2)

        Dim i As Integer
        ' Inputs stay locked for the whole run so the ranges cannot change while rows are written.
        For i = 0 To 4
            mctlInput(i).Enabled = False
            mctlInput(i).BackColor = mctlInput(i).BackColor
        Next
        Me.lblHelpMsg.Text = "処理中"
        mblnStop = False
        Me.btnF1.Text = "処理中止"
        Me.btnF3.Visible = False
        Me.btnF5.Visible = False

        Me.pbrProg0.Visible = True
        Me.pbrProg1.Visible = True
        Me.pbrProg2.Visible = True
        Me.pbrProg0.Value = 0
        Me.pbrProg1.Value = 0
        Me.pbrProg2.Value = 0
        Me.btnF1.Focus()
        ' Repaints the form before the long run starts.
        My.Application.DoEvents()

        'OPENメッセージ
        Dim strMsgOpen As String
        strMsgOpen = "既にＥＸＣＥＬが起動しています。"
        '一覧表タイトル行の設定
        Dim strWorkSheet As String
        Dim strInput As String
        strInput = gstrMfd & "入金明細Tmp.xlsx"
        strWorkSheet = gstrExcelDrv & "入金明細一覧表.xlsx"
        ' The template is copied over the output path each time, so every run starts from a fresh
        ' workbook.
        FileCopy(strInput, strWorkSheet)

        Dim objExcel As Excel.Application
        Dim objBook As Excel.Workbook
        Dim objSheet As Excel.Worksheet
        objExcel = CreateObject("Excel.Application")
        objBook = objExcel.Workbooks.Open(strWorkSheet)
        objSheet = objBook.Worksheets(1)
        ' Once the book is open, an error is no longer Excel's start and Excel is closed.
        strMsgOpen = "エラー"
        ' Events, recalculation and repainting are off while rows are written, and are restored
        ' before the save.
        objExcel.EnableEvents = False
        objExcel.Calculation = Excel.XlCalculation.xlCalculationManual
        objExcel.ScreenUpdating = False
        objSheet.Select()
        objSheet.Range("A2").Value = "入金先範囲:" & txtInput0.Text & "～" & txtInput1.Text
        ' A leading apostrophe makes Excel store the value as text.
        objSheet.Range("A3").Value = "'日付範囲:" & txtInput2.Text & "～" & txtInput3.Text
        '入金区分のマスタを読む
        FileOpen(1, gDbNKubun, OpenMode.Random, , , Len(gudtKubun))
        ' Categories 1 to 10 become headers in columns E to N (i + 4), and column O takes all
        ' others, matching the column choice in mblnSyuKei001.
        For i = 1 To 10
            gudtKubun.strNa = ""
            FileGet(1, gudtKubun, i)
            objSheet.Cells(4, i + 4).Value = "'" & Trim(gudtKubun.strNa)
        Next i
        objSheet.Cells(4, 15).Value = "'その他"

        ' With no arguments, FileClose closes every open file number.
        FileClose() '（ここまで）

        Dim intRow As Integer
        intRow = 4
        Dim intRed1, intRed2 As Integer
        Dim intKai As Integer
        ' The start is raised to at least gintDate6("000101"); the first four characters of each
        ' date number bound the loop. Each value opens the file ending in its last three digits;
        ' for example 1234 opens gDbUriDen & "234".
        intRed1 = CInt(Val(VB.Left(Trim(Math.Max(mintDate1, gintDate6("000101"))), 4)))
        intRed2 = CInt(Val(VB.Left(Trim(mintDate2), 4)))
        Me.pbrProg0.Maximum = intRed2 - intRed1 + 1
        For intKai = intRed1 To intRed2
            Me.pbrProg0.Value = intKai - intRed1 + 1
            FileOpen(1, gDbUriDen & Microsoft.VisualBasic.Right$(Trim(intKai), 3), OpenMode.Random, , , Len(gudtUriDen))
            FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))

            ' A True result means F1 stopped the scan; the error block then closes Excel without
            ' saving.
            If mblnSyuKei001(1, intRow, objSheet) Then
                strMsgOpen = "処理を中断しました。"
                GoTo btnF3_Click_Error
            End If
            FileClose() '（ここまで）
            Me.pbrProg1.Value = Me.pbrProg1.Maximum
        Next intKai

        Me.pbrProg0.Value = Me.pbrProg0.Maximum
        ' After the numbered files, the "DAT" file is scanned with the same filters, using the
        ' second progress bar.
        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        If mblnSyuKei001(2, intRow, objSheet) Then
            strMsgOpen = "処理を中断しました。"
            GoTo btnF3_Click_Error
        End If
        FileClose() '（ここまで）
        Me.pbrProg2.Value = Me.pbrProg2.Maximum

        ' intRow starts at the header row 4, so the total row is added only when at least two
        ' data rows were written.
        If intRow > 5 Then
            intRow = intRow + 1
            objSheet.Range("B" & intRow).Value = "入金合計"
            For i = 4 To 15
                Dim strAlpha As String
                ' Example: 4 gives "D" and 15 gives "O"; with data in rows 5 to 7 the total goes
                ' in row 8 as "=SUM(D5:D7)".
                strAlpha = Chr(i + 64)
                objSheet.Range(strAlpha & intRow).Value = "=SUM(" & strAlpha & "5:" & strAlpha & (intRow - 1) & ")"
                objSheet.Range(strAlpha & intRow).NumberFormat = "###,##0"
            Next i
        End If
        ' Data rows get hairline horizontal lines, and the total row gets a thin top edge to set
        ' it apart.
        If intRow > 5 Then
            objSheet.Range("A5:O" & intRow).Select()
            With objExcel.Selection
                .Borders(gcxlEdgeLeft).Weight = gcxlThin
                .Borders(gcxlEdgeTop).Weight = gcxlHairline
                .Borders(gcxlEdgeBottom).Weight = gcxlThin
                .Borders(gcxlEdgeRight).Weight = gcxlThin
                .Borders(gcxlInsideVertical).Weight = gcxlThin
                .Borders(gcxlInsideHorizontal).Weight = gcxlHairline
            End With
            objSheet.Range("A" & intRow & ":O" & intRow).Select()
            With objExcel.Selection
                .Borders(gcxlEdgeTop).Weight = gcxlThin
            End With
        End If

        objSheet.Select()
        objSheet.Range("A4").Select()
        objExcel.EnableEvents = True
        objExcel.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        objExcel.ScreenUpdating = True
        objBook.Save() '（ここまで）

        ' Excel is left open for the user; only this form's references are released.
        objExcel.Visible = True
        objExcel.ActiveWindow.Caption = "入金明細一覧表.xlsx"
        AppActivate("入金明細一覧表.xlsx")

        objExcel = Nothing
        objBook = Nothing

        objSheet = Nothing

' Reached only by falling through after a completed run.
btnF3_Click_Exit:
        Me.pbrProg0.Visible = False
        Me.pbrProg1.Visible = False
        Me.pbrProg2.Visible = False

        For i = 0 To 4
            mctlInput(i).Enabled = True
        Next i
        Me.btnF1.Text = "終了(F1)"
        txtInput0.Focus()
        Exit Sub

btnF3_Click_Error:
        ' Closes any data files left open by the step that failed.
        FileClose() '（ここまで）
        MsgBox(strMsgOpen, MsgBoxStyle.Critical)
        ' Excel is closed without saving only when the message was changed, that is, once the
        ' book was open.
        If strMsgOpen <> "既にＥＸＣＥＬが起動しています。" Then
            objExcel.DisplayAlerts = False
            objBook.Close()
            objExcel.Application.Quit()
            objBook = Nothing
            objSheet = Nothing
            objExcel = Nothing
        End If
        Me.pbrProg0.Visible = False
        Me.pbrProg1.Visible = False
        Me.pbrProg2.Visible = False
        For i = 0 To 4
            mctlInput(i).Enabled = True
        Next
        Me.btnF1.Text = "終了(F1)"
        txtInput0.Focus()
        Exit Sub
    End Sub

    '*********************************************************************************
    '   処理名  :Private Function mblnSyuKei001
    '*********************************************************************************
    Private Function mblnSyuKei001(ByVal intProg As Integer, ByRef intRow As Integer, ByVal xlSheet As Excel.Worksheet) As Boolean
        mblnSyuKei001 = False

        Dim i As Integer
        Dim blnFound As Boolean
        Dim intKubun As Integer
        ' An empty file returns False at once, leaving intRow unchanged.
        If LOF(1) / Len(gudtUriDen) <= 0 Then Exit Function

        If intProg = 1 Then
            Me.pbrProg1.Maximum = LOF(1) / Len(gudtUriDen)
        Else
            Me.pbrProg2.Maximum = LOF(1) / Len(gudtUriDen)
        End If
        i = 0
        ' The record count is the file length divided by the record length; records 1 to that
        ' count are read in order.
        Do Until i = LOF(1) / Len(gudtUriDen)
            i = i + 1
            If intProg = 1 Then
                Me.pbrProg1.Value = i
            Else
                Me.pbrProg2.Value = i
            End If
            FileGet(1, gudtUriDen, i)

            ' blnFound here means skip. A record is skipped if intSyo is not negative, the
            ' customer or request number is 0, the date is outside the range, or the category
            ' filter does not match. Example: intSyo -3 passes the filter when mintKubun is 3.
            blnFound = False
            If Not (gudtUriDen.intSyo < 0) Then blnFound = True
            If gudtUriDen.intTokui = 0 Then blnFound = True
            If gudtUriDen.intSeikyu = 0 Then blnFound = True
            If gudtUriDen.intHi1 < mintDate1 Then blnFound = True
            If gudtUriDen.intHi1 > mintDate2 Then blnFound = True
            If mintKubun <> 0 And -gudtUriDen.intSyo <> mintKubun Then blnFound = True
            If Not blnFound Then
                gudtUTokui.strCode = ""
                gudtUTokui.strNa = ""
                ' The customer record number is intTokui; its code is compared with both range
                ' boxes as numbers via Val.
                FileGet(2, gudtUTokui, gudtUriDen.intTokui)
                blnFound = False
                If Val(txtInput0.Text) > Val(gudtUTokui.strCode) Then blnFound = True
                If Val(txtInput1.Text) < Val(gudtUTokui.strCode) Then blnFound = True
                If Not blnFound Then
                    intRow = intRow + 1
                    xlSheet.Range("A" & intRow).Value = "'" & Trim(gudtUTokui.strCode)
                    xlSheet.Range("B" & intRow).Value = "'" & Trim(gudtUTokui.strNa)
                    xlSheet.Range("C" & intRow).Value = "'" & gstrDate8(gudtUriDen.intHi1)
                    ' The amount goes into column D and into a category column. Categories 1 to 10
                    ' go in E to N; above 10 go in O, so intSyo -12 lands in column 15. Amounts
                    ' are written as formatted text.
                    intKubun = -gudtUriDen.intSyo
                    xlSheet.Cells(intRow, 4).Value = VB.Format(gudtUriDen.dblUtanka, "###,###")
                    If intKubun > 10 Then
                        xlSheet.Cells(intRow, 15).Value = VB.Format(gudtUriDen.dblUtanka, "###,###")
                    Else
                        xlSheet.Cells(intRow, intKubun + 4).Value = VB.Format(gudtUriDen.dblUtanka, "###,###")
                    End If
                End If
            End If
            ' Lets a pending F1 click run so mblnStop can change mid-scan.
            My.Application.DoEvents()

            If mblnStop Then
                mblnSyuKei001 = True
                Exit Do
            End If
        Loop
    End Function

End Class
