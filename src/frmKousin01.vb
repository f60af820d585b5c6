Public Class frmKousin01
    ''' <summary>
    ''' The text box that last got focus, kept by mResetGotFocus with mstrChangeInput (its text when
    ''' focus arrived) and mblnChangeInput (set once Enter confirms it). When focus moves on without
    ''' Enter, the old text is put back.
    ''' </summary>
    Private mctlControl As Control
    ''' <summary>
    ''' Index 0 to 3 matches the last digit of each box name; mctlInput_GotFocus relies on this to
    ''' pick the box to select.
    ''' </summary>
    Private mctlInput(3) As TextBox
    Private mstrChangeInput As String
    Private mblnChangeInput As Boolean
    ''' <summary>
    ''' 1 or 2 marks whether a customer lookup result should go into txtInput0 or txtInput1. Zero
    ''' means no lookup is pending.
    ''' </summary>
    Private mintHelpScn As Integer
    Private mblnStop As Boolean

    ''' <summary>
    ''' Zero means no valid date has been accepted yet. Otherwise it is the cutoff: slips dated on
    ''' or before it are billed in btnF3_Click.
    ''' </summary>
    Private mintDate As Integer                 '請求日付

    ''' <summary>
    ''' One record of the TMP002 carry-over file for each customer updated: the customer record
    ''' number and the two tax amounts computed for it.
    ''' </summary>
    Private Structure mutpKurikosi
        Dim intRec As Integer
        Dim lngZei10 As Long
        Dim lngZei8 As Long
    End Structure
    Private mudtKurikosi As mutpKurikosi

    Private Sub frmKousin01_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim intIdx As Integer
        '入力ボックスの配列を作る
        For intIdx = 0 To UBound(mctlInput)
            mctlInput(intIdx) = New TextBox
        Next
        ' The designer boxes replace the new ones, so each array slot holds the box whose name
        ' ends in that slot's digit.
        mctlInput(0) = txtInput0
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2
        mctlInput(3) = txtInput3
        For intIdx = 0 To UBound(mctlInput)
            AddHandler mctlInput(intIdx).GotFocus, AddressOf Me.mctlInput_GotFocus
            AddHandler mctlInput(intIdx).KeyDown, AddressOf Me.mctlInput_KeyDown
        Next

        ' Shows the date saved by the last update, which btnF3_Click writes back into
        ' gudtSettei.strUKhi1.
        lblKosinHi.Text = gudtSettei.strUKhi1

        Exit Sub
    End Sub

    Private Sub frmKousin01_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs whenever an input box gets focus. It either takes a code returned from the lookup
    ''' dialog, or saves the previous box's state and sets the help text, the visibility of F3 and
    ''' F5, and the selection for the new box.
    ''' </summary>
    Private Sub mctlInput_GotFocus(sender As Object, e As System.EventArgs)
        Dim intRec As Integer
        ' A lookup is pending and returned a code. The code goes into the box chosen by
        ' mintHelpScn, and the pending state is cleared so the next focus change acts normally.
        If gstrCode <> "" And mintHelpScn > 0 Then
            If mintHelpScn = 1 Then txtInput0.Text = gstrCode
            If mintHelpScn = 2 Then txtInput1.Text = gstrCode
            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0
            My.Application.DoEvents()
            ' The Enter goes through mctlInput_KeyDown, which marks the value as confirmed and
            ' tabs on. This returns before mResetGotFocus, so the filled-in value is not restored
            ' later.
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If

        Call mResetGotFocus(sender, e)
        ' For example, txtInput2 gives 2. Only digits 0 to 3 occur, so the index stays inside
        ' mctlInput.
        intRec = Val(Microsoft.VisualBasic.Right(Me.ActiveControl.Name, 1))
        If CType(sender, TextBox).Name = "txtInput0" Then
            lblHelpMsg.Text = "得意先開始範囲を得意先コードで指定して下さい。"
            mintHelpScn = 1
        End If
        If CType(sender, TextBox).Name = "txtInput1" Then
            lblHelpMsg.Text = "得意先終了範囲を得意先コードで指定して下さい。"
            mintHelpScn = 2
        End If
        If CType(sender, TextBox).Name = "txtInput2" Then
            lblHelpMsg.Text = "請求日付を入力して下さい。"
        End If
        If CType(sender, TextBox).Name = "txtInput3" Then
            lblHelpMsg.Text = "締日を指定して下さい。"
        End If
        ' The lookup key is offered only for the two customer code boxes.
        If intRec = 0 Or intRec = 1 Then
            btnF5.Visible = True
        Else
            btnF5.Visible = False
        End If
        ' F3 starts the update, so it is offered only once a valid billing date is held.
        If mintDate > 0 Then
            btnF3.Visible = True
        Else
            btnF3.Visible = False
        End If
        mctlInput(intRec).SelectAll()

    End Sub

    ''' <summary>
    ''' Enter confirms the current box and moves on. Up and Down move between the four boxes and
    ''' wrap at the ends. Escape clears the box.
    ''' </summary>
    Private Sub mctlInput_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Select Case (Me.ActiveControl.Name)
                Case "txtInput2"
                    ' An invalid date leaves focus in the box, drops the date accepted before and
                    ' hides F3 until mintDate is set again.
                    If gintDate6(txtInput2.Text) = 0 Then
                        mintDate = 0 : btnF3.Visible = False
                        Exit Sub
                    Else
                        ' The typed text is replaced by its formatted form. mintDate is then taken
                        ' from that formatted text, so the box and the cutoff agree.
                        txtInput2.Text = gstrDate6(gintDate6(txtInput2.Text))
                        mintDate = gintDate6(txtInput2.Text)
                    End If
            End Select
            ' Marks the box as confirmed, so mResetGotFocus keeps its text when the next box gets
            ' focus.
            mblnChangeInput = True
            SendKeys.Send("{tab}")
        End If
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            If e.KeyCode = Keys.Up Then
                If CType(sender, TextBox).Name = "txtInput0" Then
                    ' Up in the first box wraps to the last; Down in the last box wraps to the
                    ' first.
                    mctlInput(3).Focus()
                Else
                    SendKeys.Send("+{tab}")
                End If
            End If
            If e.KeyCode = Keys.Down Then
                If Me.ActiveControl.Name = "txtInput3" Then
                    mctlInput(0).Focus()
                Else
                    SendKeys.Send("{tab}")
                End If
            End If
            If e.KeyCode = Keys.Escape Then
                ' The cleared text is restored when focus leaves the box, unless Enter confirms
                ' the empty value first.
                Me.ActiveControl.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Function keys act through the buttons and only while a button is visible. This way F3 and F5
    ''' follow the same rules as the on-screen buttons.
    ''' </summary>
    Private Sub frmKousin01_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
        Exit Sub
    End Sub

    Private Sub frmKousin01_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Stops the carriage-return character from being processed further after KeyDown has
        ' already acted on Enter.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
        Exit Sub
    End Sub

    Private Sub btnF1_Click(sender As System.Object, e As System.EventArgs) Handles btnF1.Click
        ' While the caption reads 中止(F1), F1 only raises the stop flag instead of closing the
        ' form.
        If btnF1.Text = "中止(F1)" Then
            mblnStop = True
            Exit Sub
        End If
        Me.Close()
        Exit Sub
    End Sub

    Private Sub btnF5_Click(sender As System.Object, e As System.EventArgs) Handles btnF5.Click
        ' After the dialog closes, focus goes back to the code box it was opened for. That box's
        ' GotFocus then takes the returned gstrCode.
        frmUTokui_h.ShowDialog()
        If mintHelpScn = 1 Then
            txtInput0.Focus()
        Else
            txtInput1.Focus()
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Undoes an unconfirmed edit in the previously focused text box. It then records the newly
    ''' focused control and its current text as the state to restore later.
    ''' </summary>
    Private Sub mResetGotFocus(sender As Object, e As System.EventArgs)
        If TypeOf mctlControl Is TextBox Then
            If mblnChangeInput = True Then
            Else
                mctlControl.Text = mstrChangeInput
            End If
        End If
        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs the billing update in three passes. First, slips up to mintDate are totalled per
    ''' bill-to record into TMP001. Second, balances are updated for customers in range and their
    ''' tax is stored in TMP002. Third, the slip file is rebuilt from its backup, billed slips are
    ''' moved to the yearly and period files, and tax lines are appended.
    ''' </summary>
    Private Sub btnF3_Click(sender As System.Object, e As System.EventArgs) Handles btnF3.Click
        Dim strHi As String
        Dim intIdx As Integer
        Dim intRec As Integer
        Dim intRec1 As Integer
        Dim dblSyo As Double
        Dim dblZeiG As Double
        Dim blnFlg As Boolean
        ' The closing day is required; it and the end code are the only required inputs. An empty
        ' start code gives Val 0, which excludes no customer.
        If Trim(txtInput3.Text) = "" Then
            MsgBox("締日が設定されていません。", , "締日確認")
            txtInput3.Focus()
            Exit Sub
        End If
        ' An empty end code would take in no customer, yet the update would report success.
        If Trim(txtInput1.Text) = "" Then
            MsgBox("得意先終了範囲が設定されていません。", , "得意先確認")
            txtInput1.Focus()
            Exit Sub
        End If
        '初期処理
        For intIdx = 0 To UBound(mctlInput)
            mctlInput(intIdx).Enabled = False
            mctlInput(intIdx).BackColor = mctlInput(intIdx).BackColor
        Next
        lblHelpMsg.Text = "処理中"
        mblnStop = False
        My.Application.DoEvents()
        btnF1.Visible = False       'F1ボタン非表示
        btnF3.Visible = False       'F3ボタン非表示
        btnF5.Visible = False       'F5ボタン非表示
        pbrProg0.Visible = True     'プログレスバー表示
        pbrProg1.Visible = True     'プログレスバー表示
        pbrProg2.Visible = True     'プログレスバー表示
        pbrProg0.Value = 0
        pbrProg1.Value = 0
        pbrProg2.Value = 0

        FileOpen(11, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        Dim lngLOF As Long
        ' Number of customer records. TMP001 gets the same count, so record n of TMP001 holds the
        ' totals for customer record n.
        lngLOF = LOF(11) / Len(gudtUTokui)
        FileClose(11)
        ' Opening for Output empties the file before it is refilled as a random-access file.
        FileOpen(21, gDbTmp001 & "TMP", OpenMode.Output)
        FileClose(21)
        FileOpen(21, gDbTmp001 & "TMP", OpenMode.Random, , , Len(gudtTemp))
        For intIdx = 0 To gcintStrucTempIndex
            gdblTmp(intIdx) = 0
        Next

        ' The zeroed gdblTmp values go through gDimStruc before each record is written, so every
        ' customer starts with all slots at zero.
        gDimStruc()
        intRec = 0
        Do While intRec <> lngLOF
            intRec = intRec + 1
            FilePut(21, gudtTemp, intRec)
        Loop
        FileClose(21)
        '請求データのワーク更新
        FileOpen(21, gDbUriDen & "BAK", OpenMode.Output)
        FileClose(21)
        FileOpen(21, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(22, gDbTmp001 & "TMP", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(31, gDbUriDen & "BAK", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(51, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
        If LOF(21) / Len(gudtUriDen) > 0 Then
            pbrProg0.Maximum = LOF(21) / Len(gudtUriDen)
            intRec = 0
            Do While intRec <> LOF(21) / Len(gudtUriDen)
                intRec = intRec + 1
                pbrProg0.Value = intRec
                FileGet(21, gudtUriDen, intRec)
                FilePut(31, gudtUriDen, intRec)
                gudtUriDen.strTeki = Trim(gudtUriDen.strTeki)
                'データ正常チェック
                blnFlg = False
                ' Slips with no customer or bill-to, or dated after the cutoff, are not totalled.
                If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then GoTo SKip_0
                If gudtUriDen.intHi1 > mintDate Then GoTo SKip_0

                ' The accumulator record number is the bill-to code. Slot 1 holds deductions,
                ' slots 2 to 6 hold amounts by tax class, and slots 7 to 9 hold tax.
                FileGet(22, gudtTemp, gudtUriDen.intSeikyu)
                gStrucDim()
                ' Slot 0 marks that the customer had at least one slip, which keeps it from being
                ' skipped in the next pass.
                gdblTmp(0) = 1
                If gudtUriDen.intSyo < 0 Then
                    ' A negative intSyo adds its unit price to slot 1, which the balance
                    ' calculation subtracts.
                    gdblTmp(1) = gdblTmp(1) + gudtUriDen.dblUtanka
                Else
                    '請求上0円以外の場合請求書の金額を作成
                    '数量＊単価の端数処理
                    If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                        ' Rounding away from zero by the setting srtHasu. With srtHasu 5, 123.4
                        ' becomes 123.909 and is cut to 123, while 123.5 becomes 124.009 and is
                        ' cut to 124. With srtHasu 0 the amount is cut, apart from the 0.009
                        ' margin.
                        dblSyo = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                    Else
                        dblSyo = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                    End If

                    blnFlg = False
                    ' The prefix tests run in order, and blnFlg keeps the first match, so a memo
                    ' starting with 税込 never reaches the later tests.
                    If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 2) = "税込" Then
                        If Microsoft.VisualBasic.Right(gudtUriDen.strTeki, 1) = "*" Then
                            '軽減税率対象品
                            gdblTmp(5) = gdblTmp(5) + dblSyo
                        Else
                            gdblTmp(4) = gdblTmp(4) + dblSyo
                        End If
                        blnFlg = True
                    End If
                    If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 2) = "立替" And blnFlg = False Then
                        gdblTmp(6) = gdblTmp(6) + dblSyo
                        blnFlg = True
                    End If
                    If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 3) = "非課税" And blnFlg = False Then
                        gdblTmp(6) = gdblTmp(6) + dblSyo
                        blnFlg = True
                    End If
                    If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 3) = "消費税" And blnFlg = False Then
                        gdblTmp(9) = gdblTmp(9) + dblSyo
                        blnFlg = True
                    End If
                    If blnFlg = False Then
                        If Microsoft.VisualBasic.Right(gudtUriDen.strTeki, 1) = "*" Then
                            '軽減税率対象品
                            gdblTmp(3) = gdblTmp(3) + dblSyo
                        Else
                            gdblTmp(2) = gdblTmp(2) + dblSyo
                        End If

                    End If
                End If
                If gudtUriDen.srtGyoNo = 99 And gudtUriDen.intDenRec > 0 Then
                    FileGet(51, gudtDenkei, gudtUriDen.intDenRec)
                    If Microsoft.VisualBasic.Right(gudtUriDen.strTeki, 1) = "*" Then
                        '軽減税率対象品
                        gdblTmp(8) = gdblTmp(8) + gudtDenkei.dblZei
                    Else
                        gdblTmp(7) = gdblTmp(7) + gudtDenkei.dblZei
                    End If
                End If
                gDimStruc()
                ' Written back to the same bill-to record, so totals accumulate across all of that
                ' customer's slips.
                FilePut(22, gudtTemp, gudtUriDen.intSeikyu)

SKip_0:
            Loop
        End If
        FileClose(21)
        FileClose(22)
        FileClose(31)
        FileClose(51)
        pbrProg0.Value = pbrProg0.Maximum
        ' TMP002 is emptied, and this pass appends one carry-over record for each updated
        ' customer.
        FileOpen(22, gDbTmp002 & "TMP", OpenMode.Output)
        FileClose(22)
        FileOpen(21, gDbTmp001 & "TMP", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(22, gDbTmp002 & "TMP", OpenMode.Random, , , Len(mudtKurikosi))
        FileOpen(41, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        If LOF(21) / Len(gudtTemp) > 0 Then
            pbrProg1.Maximum = LOF(21) / Len(gudtTemp)
            intRec = 0
            Do While intRec <> LOF(21) / Len(gudtTemp)
                intRec = intRec + 1
                pbrProg1.Value = intRec
                FileGet(21, gudtTemp, intRec)
                gStrucDim()
                FileGet(41, gudtUTokui, intRec)
                blnFlg = False
                ' A customer is skipped when it has no balance and no slips, when its code is
                ' outside the range (compared as numbers by Val), or when its closing day differs.
                ' txtInput3 is required, so the first part of the closing-day test always holds.
                If gudtUTokui.dblKin1 = 0 And gdblTmp(0) = 0 Then
                    blnFlg = True
                End If
                If Val(gudtUTokui.strCode) < Val(txtInput0.Text) Then blnFlg = True
                If Val(gudtUTokui.strCode) > Val(txtInput1.Text) Then blnFlg = True
                If Trim(txtInput3.Text) <> "" And Trim(txtInput3.Text) <> Trim(gudtUTokui.strSime) Then
                    blnFlg = True
                End If
                If blnFlg = False Then
                    '消費税計算
                    If gudtUTokui.intTax = 0 Then
                        '内税
                        '請求上端数処理
                        If gdblTmp(2) < 0 Then
                            ' When intTax is 0, the tax is recomputed from the class totals
                            ' instead of the slip totals. With 10000 at sngTax 10 and srtHasu 0,
                            ' the result is Fix(1000.009) = 1000. For 1234 at the fixed 8%, the
                            ' result is 98 with srtHasu 0, or 99 with srtHasu 5.
                            gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                        '請求上端数処理
                        If gdblTmp(3) < 0 Then
                            gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                    End If

                    dblZeiG = gdblTmp(7) + gdblTmp(8) + gdblTmp(9)

                    ' The new balance is the old balance, minus deductions, plus every amount
                    ' class and all tax. For example, 5000 − 3000 + 10000 + 1000 = 13000.
                    gudtUTokui.dblKin1 = gudtUTokui.dblKin1 - gdblTmp(1) + gdblTmp(2) + gdblTmp(3) + gdblTmp(4) + gdblTmp(5) + gdblTmp(6) + dblZeiG
                    FilePut(41, gudtUTokui, intRec)

                    mudtKurikosi.intRec = intRec
                    mudtKurikosi.lngZei10 = gdblTmp(7)
                    mudtKurikosi.lngZei8 = gdblTmp(8)

                    ' Appends after the last record, so TMP002 lists customers in record order
                    ' without gaps.
                    intRec1 = LOF(22) / Len(mudtKurikosi) + 1
                    FilePut(22, mudtKurikosi, intRec1)
                End If
            Loop
        End If
        FileClose(21)
        FileClose(22)
        FileClose(41)
        'UPDATE1の終了
        pbrProg1.Value = pbrProg1.Maximum
        'UPDATE2開始
        FileOpen(21, gDbUriDen & "DAT", OpenMode.Output)
        FileClose(21)
        FileOpen(22, gDbUriDen & "BAK", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(31, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(32, gDbUriDen & "NEN", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(51, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
        FileOpen(61, gDbTmp002 & "TMP", OpenMode.Random, , , Len(mudtKurikosi))
        If LOF(22) / Len(gudtUriDen) > 0 Then
            pbrProg2.Maximum = LOF(22) / Len(gudtUriDen)
            intRec = 0
            strHi = ""
            Do While intRec <> LOF(22) / Len(gudtUriDen)
                ' The bar is set before the increment, so it reaches its maximum only after the
                ' loop.
                pbrProg2.Value = intRec
                intRec = intRec + 1
                FileGet(22, gudtUriDen, intRec)
                'データ正常チェック
                blnFlg = False
                ' Slips with no customer or bill-to, and slips that are entirely blank, are
                ' dropped: they are written to no file.
                If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then blnFlg = True
                If Trim(gudtUriDen.strTeki) = "" And gudtUriDen.sngSuryo = 0 And gudtUriDen.dblUtanka = 0 Then blnFlg = True
                If blnFlg = False Then
                    ' Slips after the cutoff stay in DAT unchanged.
                    If gudtUriDen.intHi1 > mintDate Then
                        intRec1 = LOF(31) / Len(gudtUriDen) + 1
                        FilePut(31, gudtUriDen, intRec1)
                    Else
                        blnFlg = False
                        intIdx = 0
                        ' Linear search of TMP002 for the bill-to. A slip whose customer was
                        ' outside the range or the closing day stays in DAT.
                        Do
                            If intIdx >= LOF(61) / Len(mudtKurikosi) Then
                                Exit Do
                            End If
                            intIdx = intIdx + 1
                            FileGet(61, mudtKurikosi, intIdx)
                            If gudtUriDen.intSeikyu = mudtKurikosi.intRec Then
                                blnFlg = True
                                Exit Do
                            End If
                        Loop
                        If blnFlg = False Then
                            intRec1 = LOF(31) / Len(gudtUriDen) + 1
                            FilePut(31, gudtUriDen, intRec1)
                        Else
                            ' The period file is named from characters 2 to 4 of the date digits;
                            ' for example, 123456 gives 234. File 41 is reopened only when that
                            ' suffix changes.
                            If strHi <> Mid(Trim(gudtUriDen.intHi1), 2, 3) Then
                                strHi = Mid(Trim(gudtUriDen.intHi1), 2, 3)
                                FileClose(41)
                                FileOpen(41, gDbUriDen & strHi, OpenMode.Random, , , Len(gudtUriDen))
                            End If
                            intRec1 = LOF(41) / Len(gudtUriDen) + 1
                            FilePut(41, gudtUriDen, intRec1)
                            ' Each billed slip also goes to the NEN file.
                            intRec1 = LOF(32) / Len(gudtUriDen) + 1
                            FilePut(32, gudtUriDen, intRec1)
                        End If
                    End If
                End If
            Loop
        End If
        FileClose(21)
        FileClose(22)
        FileClose(31)
        FileClose(32)
        FileClose(41)
        FileClose(51)
        FileClose(61)
        '消費税請求書クリア
        gudtUriDen.intHi1 = mintDate
        gudtUriDen.intHi2 = mintDate

        ' Today's date stored as a yyyyMMdd number.
        gudtUriDen.intHi3 = Format(DateTime.Today, "yyyyMMdd")
        FileOpen(31, gDbUriDen & "NEN", OpenMode.Random, , , Len(gudtUriDen))
        strHi = Mid(Trim(gudtUriDen.intHi1), 2, 3)
        FileOpen(61, gDbTmp002 & "TMP", OpenMode.Random, , , Len(mudtKurikosi))
        intIdx = 0
        Do
            If intIdx >= LOF(61) / Len(mudtKurikosi) Then
                Exit Do
            End If
            intIdx = intIdx + 1
            FileGet(61, mudtKurikosi, intIdx)
            ' A tax line is written only for a non-zero amount. The 10% line carries the current
            ' rate in its memo, and the 8% line a fixed text.
            If mudtKurikosi.lngZei10 <> 0 Then
                gudtUriDen.intTokui = mudtKurikosi.intRec
                gudtUriDen.intSeikyu = mudtKurikosi.intRec
                gudtUriDen.intSyo = 0
                gudtUriDen.strTeki = "消費税" & gudtSettei.sngTax & "%"
                gudtUriDen.sngSuryo = 1
                gudtUriDen.dblUtanka = mudtKurikosi.lngZei10
                gudtUriDen.srtGyoNo = 0
                gudtUriDen.intDenRec = 0
                intRec1 = LOF(31) / Len(gudtUriDen) + 1
                FilePut(31, gudtUriDen, intRec1)
            End If
            If mudtKurikosi.lngZei8 <> 0 Then
                gudtUriDen.intTokui = mudtKurikosi.intRec
                gudtUriDen.intSeikyu = mudtKurikosi.intRec
                gudtUriDen.intSyo = 0
                '軽減税率対象品
                gudtUriDen.strTeki = "消費税8%"
                gudtUriDen.sngSuryo = 1
                gudtUriDen.dblUtanka = mudtKurikosi.lngZei8
                gudtUriDen.srtGyoNo = 0
                gudtUriDen.intDenRec = 0
                intRec1 = LOF(31) / Len(gudtUriDen) + 1
                FilePut(31, gudtUriDen, intRec1)
            End If
        Loop
        FileClose(31)
        FileClose(61)

        '更新日付変更
        ' The date saved is the one the update ran with.
        gudtSettei.strUKhi1 = gstrDate6(mintDate)
        FileOpen(14, gDbSettei, OpenMode.Random, , , Len(gudtSettei))
        FilePut(14, gudtSettei, 1)
        FileClose(14)

        lblHelpMsg.Text = "処理終了"

        My.Application.DoEvents()
        MsgBox("正常に更新されました。", , "確認")
        ' The form closes right after the confirmation; another update means reopening it.
        Me.Close()
        Me.Dispose()
    End Sub

End Class
