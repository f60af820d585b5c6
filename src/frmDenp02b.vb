''' <summary>
''' Edits one payment record in the sales-slip random-access file, chosen by the record number
''' passed in gintRecode, through five text boxes for date, customer code, payment category,
''' description and amount. Load reads the record into the shared structure gudtUriDen, reads its
''' customer from the customer file and fills the boxes. Each box's Enter handler checks its entry
''' and writes it into gudtUriDen, and mResetGotFocus undoes any typing not confirmed with Enter
''' once focus moves on. F1 writes the whole of gudtUriDen back to the same record. F3 blanks the
''' record and saves it the same way, and FormClosing refuses to close the form until F1 has run.
''' </summary>
Public Class frmDenp02b

    ''' <summary>
    ''' Control that held focus before the current one, kept by mResetGotFocus so its text can be
    ''' put back when an edit was left without Enter.
    ''' </summary>
    Private mctlControl As Control

    ''' <summary>
    ''' The five entry boxes, indexed 0 to 4 in screen order; KeyDown indexes this array by
    ''' TabIndex, so the boxes' TabIndex values must also be 0 to 4.
    ''' </summary>
    Private mctlInput(4) As TextBox
    ''' <summary>
    ''' Digit buffer behind the amount box: KeyPress builds the number here and shows it formatted,
    ''' e.g. "1234" is shown as "1,234".
    ''' </summary>
    Private mstrSuji As String
    ''' <summary>
    ''' Record number being edited; it is reset to 0 after the save so a second F1 writes nothing.
    ''' </summary>
    Private mintRecode As Integer

    ''' <summary>
    ''' Text of mctlControl at the moment it took focus, restored if the edit was not confirmed.
    ''' </summary>
    Dim mstrChangeInput As String
    ''' <summary>
    ''' Set by KeyDown when Enter commits a field; while it is False, leaving the field restores
    ''' mstrChangeInput.
    ''' </summary>
    Dim mblnChangeInput As Boolean

    ''' <summary>
    ''' Selects the lookup dialog F5 opens: 1 for customers, 2 for payment categories, 0 for none.
    ''' </summary>
    Dim mintHelpScn As Integer

    ''' <summary>
    ''' Only btnF1_Click sets this to True; FormClosing cancels every close while it is False.
    ''' </summary>
    Dim mblnClose As Boolean

    '*--------------------------------------------------------------------------------------
    '* 機能: フォームロード時処理
    '* 引数: 無し
    '* 戻値: 無し
    '*--------------------------------------------------------------------------------------
    Private Sub frmDenp02b_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        For i = 0 To 4
            mctlInput(i) = New TextBox
        Next

        mctlInput(0) = Me.txtInput0
        mctlInput(1) = Me.txtInput1
        mctlInput(2) = Me.txtInput2
        mctlInput(3) = Me.txtInput3
        mctlInput(4) = Me.txtInput4

        For i = 0 To 4
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
            AddHandler mctlInput(i).KeyPress, AddressOf mctlInput_KeyPress
        Next

        ' Takes the record number and clears the shared values, so the first GotFocus sees an
        ' empty gstrCode and takes the normal path instead of auto-filling a box.
        mintRecode = gintRecode
        gintRecode = 0
        gstrCode = ""

        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))

        gudtUriDen.strTeki = ""
        FileGet(4, gudtUriDen, mintRecode)

        Me.txtInput0.Text = gstrDate6(gudtUriDen.intHi1)

        ' A customer number of 0 is how F3 marks a deleted record, so no customer lookup is made
        ' and the name label shows the deleted-slip message.
        If gudtUriDen.intTokui = 0 Then
            gudtUTokui.strCode = ""
            gudtUTokui.strNa = "削除された伝票です。"
        Else
            gudtUTokui.strNa = ""
            FileGet(1, gudtUTokui, gudtUriDen.intTokui)
        End If

        Me.txtInput1.Text = Trim(gudtUTokui.strCode)
        Me.lblTokui.Text = Trim(gudtUTokui.strNa)

        ' The category is stored negated in intSyo (F3 on category 3 stores -3), so it is negated
        ' back before gintNkubun formats it for display.
        Me.txtInput2.Text = gintNkubun(0 - gudtUriDen.intSyo)
        Me.txtInput3.Text = Trim(gudtUriDen.strTeki)
        Me.txtInput4.Text = Format(gudtUriDen.dblUtanka, "###,##0")

        ' FileClose with no arguments closes both files 1 and 4; the edits live only in gudtUriDen
        ' until F1 writes them.
        FileClose()

        mblnClose = False

    End Sub

    '*--------------------------------------------------------------------------------------
    '* 機能: フォームアンロード時処理
    '* 引数: 無し
    '* 戻値: 無し
    '*--------------------------------------------------------------------------------------
    Private Sub frmDenp02b_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Dispose()

    End Sub

    '*--------------------------------------------------------------------------------------
    '* 機能: テキストボックスフォーカス取得時処理
    '* 引数: sender ... イベント発生元オブジェクト
    '*       e      ... イベント発生時状態オブジェクト
    '* 戻値: 無し
    '*--------------------------------------------------------------------------------------
    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intWk As Integer

        '移動先コントロール番号
        intWk = Val(Strings.Right(Me.ActiveControl.Name, 1))

        ' A non-empty gstrCode means a code is waiting to be used, so it is copied into the
        ' customer or category box and a simulated Enter runs KeyDown to check and commit it like
        ' typed input.
        If gstrCode <> "" Then
            If CType(sender, TextBox).Name = "txtInput1" Then
                Me.txtInput1.Text = gstrCode
            End If

            If CType(sender, TextBox).Name = "txtInput2" Then
                Me.txtInput2.Text = gstrCode
            End If

            gstrCode = ""
            gintRecode = 0
            ' DoEvents lets pending messages run before the Enter key is queued for the focused
            ' box.
            My.Application.DoEvents()

            SendKeys.Send("{ENTER}")

        Else
            '直前に更新日付を変更したテキストを元に戻す
            Call mResetGotFocus(sender, e)

            If CType(sender, TextBox).Name = "txtInput0" Then
                Me.lblHelpMsg.Text = "日付を入力して下さい。"
            End If

            If CType(sender, TextBox).Name = "txtInput1" Then
                Me.lblHelpMsg.Text = "入金先を得意先コードで入力して下さい。"
                mintHelpScn = 1
            End If

            If CType(sender, TextBox).Name = "txtInput2" Then
                Me.lblHelpMsg.Text = "入金区分を入力して下さい。"
                mintHelpScn = 2
            End If

            If CType(sender, TextBox).Name = "txtInput3" Then
                Me.lblHelpMsg.Text = "摘要を入力して下さい。"
            End If

            If CType(sender, TextBox).Name = "txtInput4" Then
                Me.lblHelpMsg.Text = "入金金額を入力して下さい。"
            End If

            ' F5 lookup is offered only on box 1 (customer) and box 2 (category); everywhere else
            ' the help screen is reset to 0.
            If intWk = 1 Or intWk = 2 Then
                Me.btnF5.Visible = True
            Else
                Me.btnF5.Visible = False
                mintHelpScn = 0
            End If

            ' The description box keeps its text and puts the caret at the end for appending; the
            ' other boxes select all their text and empty the amount buffer, so typing replaces
            ' the value.
            If CType(sender, TextBox).Name = "txtInput3" Then
                mctlInput(3).SelectionStart = Len(mctlInput(3).Text)
            Else
                mctlInput(intWk).SelectAll()
                mstrSuji = ""
            End If
        End If

    End Sub

    '*--------------------------------------------------------------------------------------
    '* 機能: テキストボックスキー押下時処理
    '* 引数: sender ... イベント発生元オブジェクト
    '*       e      ... イベント発生時状態オブジェクト
    '* 戻値: 無し
    '*--------------------------------------------------------------------------------------
    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim i As Integer

        ' TabIndex of the focused box is used as its index in mctlInput for moving focus below.
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            i = Me.ActiveControl.TabIndex
        End If

        If e.KeyCode = Keys.Enter Then

            Select Case Me.ActiveControl.Name

                ' gintDate6 returning 0 rejects the date and keeps focus here; otherwise the box
                ' is reformatted and both date fields of the record get the same value.
                Case "txtInput0"
                    Dim strTmpDate As String
                    strTmpDate = Trim(txtInput0.Text)

                    If gintDate6(strTmpDate) = 0 Then Exit Sub

                    txtInput0.Text = gstrDate6(gintDate6(strTmpDate))
                    gudtUriDen.intHi1 = gintDate6(strTmpDate)
                    gudtUriDen.intHi2 = gudtUriDen.intHi1
                    mblnChangeInput = True
                Case "txtInput1"
                    Dim intTok As Integer
                    ' A result of 0 rejects the code; otherwise the label shows the name from
                    ' gudtUTokui and the number is written as both the customer and the billing
                    ' customer.
                    intTok = gintTokui(Trim(Me.txtInput1.Text))
                    If intTok = 0 Then Exit Sub
                    Me.lblTokui.Text = Trim(gudtUTokui.strNa)
                    gudtUriDen.intTokui = intTok
                    gudtUriDen.intSeikyu = intTok
                    mblnChangeInput = True
                Case "txtInput2"
                    Dim intKub As Integer
                    ' An accepted category also overwrites the description box and field with the
                    ' category name, and it is stored negated in intSyo.
                    intKub = gintNkubun(Me.ActiveControl.Text)
                    If intKub = 0 Then Exit Sub
                    Me.txtInput3.Text = Trim(gudtKubun.strNa)
                    gudtUriDen.strTeki = Trim(gudtKubun.strNa)
                    gudtUriDen.intSyo = 0 - intKub
                    mblnChangeInput = True
                Case "txtInput3"
                    gudtUriDen.strTeki = Trim(Me.txtInput3.Text)
                    mblnChangeInput = True
                Case "txtInput4"
                    ' An empty box or a lone "-" counts as 0, so the conversion to Double on the
                    ' next line gets a number; Enter on the last box wraps focus to the date box
                    ' and returns.
                    If Me.ActiveControl.Text = "" Then
                        Me.ActiveControl.Text = "0"
                    End If
                    If Me.ActiveControl.Text = "-" Then
                        Me.ActiveControl.Text = "0"
                    End If
                    gudtUriDen.dblUtanka = Me.txtInput4.Text
                    mblnChangeInput = True
                    Me.txtInput0.Focus()
                    Exit Sub
                Case Else
            End Select
            ' Boxes 0 to 3 move on to the next index; box 4 exits above, so the index never goes
            ' past 4.
            mctlInput(i + 1).Focus()
        End If

        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then

            If e.KeyCode = Keys.Up Then
                ' Up on the first box wraps to the last, and Down on the last wraps to the first,
                ' so focus cycles through all five boxes.
                If CType(sender, TextBox).Name = "txtInput0" Then
                    mctlInput(4).Focus()
                Else
                    mctlInput(i - 1).Focus()
                End If
            End If

            If e.KeyCode = Keys.Down Then
                If Me.ActiveControl.Name = "txtInput4" Then
                    mctlInput(0).Focus()
                Else
                    mctlInput(i + 1).Focus()
                End If
            End If

            ' Escape only empties the box; without a later Enter, mResetGotFocus puts the old text
            ' back when focus leaves.
            If e.KeyCode = Keys.Escape Then
                Me.ActiveControl.Text = ""
            End If

        End If
    End Sub

    '*--------------------------------------------------------------------------------------
    '* 機能: テキストボックスキー入力時処理
    '* 引数: sender ... イベント発生元オブジェクト
    '*       e      ... イベント発生時状態オブジェクト
    '* 戻値: 無し
    '*--------------------------------------------------------------------------------------
    Private Sub mctlInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim dblWk As Double
        Dim blnMINUS As Boolean

        ' Only the amount box gets this custom entry; other boxes type normally.
        If Me.ActiveControl.Name = "txtInput4" Then

            'ＥＳＣキー押下時
            If e.KeyChar = Chr(Keys.Escape) Then
                Me.ActiveControl.Text = ""
                mstrSuji = ""
                Exit Sub
            End If

            '数字(-含む)で無いならば入力を無効とする。
            If e.KeyChar < "-" Or e.KeyChar > "9" Or e.KeyChar = "/" Then
                e.KeyChar = Chr(0)
                Exit Sub
            End If

            'ベースのテキストボックスはマイナスの符号を入力できないので、
            'カスタマイズに伴い、テキストボックスに直接入力できるようにする。

            blnMINUS = False

            If e.KeyChar = "-" Then
                e.Handled = True
                e.KeyChar = Chr(0)

                '「-」キーを押した事が最初ならば表示
                If Len(mstrSuji) = 0 Then
                    Me.ActiveControl.Text = "-"
                    mstrSuji = "-"
                    CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                    Exit Sub
                End If

                ' 「-」キーが２度押された場合
                If mstrSuji = "-" Then
                    Me.ActiveControl.Text = ""
                    mstrSuji = ""
                    Exit Sub
                End If

                '２度目以内ならマイナスを編集し、内部の入力数字をマイナスする
                '前回よりマイナスならプラスになる
                mstrSuji = Trim(0 - Val(mstrSuji))
                blnMINUS = True

            End If

            '「．」キーが押された場合
            If e.KeyChar = "." Then
                e.KeyChar = Chr(0)
                Exit Sub
            End If

            'マイナスを押されていない
            If blnMINUS = False Then
                mstrSuji = mstrSuji & e.KeyChar
            End If

            '表示
            If Not mstrSuji = "" Then
                dblWk = mstrSuji
                Me.ActiveControl.Text = Format(dblWk, "###,##0")
            End If

            CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
            e.Handled = True
        End If
    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        ' Writes the whole edited structure over the record it came from, passes the record number
        ' back through gintRecode, then zeroes mintRecode so a repeated F1 does not write again.
        If mintRecode > 0 Then
            FileOpen(3, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
            FilePut(3, gudtUriDen, mintRecode)
            FileClose()
            gintRecode = mintRecode
            mintRecode = 0
        End If

        mblnClose = True

        Me.Close()

    End Sub

    Private Sub frmDenp02b_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Function keys run the button handlers directly; F3 and F5 act only while their buttons
        ' are visible, and focusing the button first runs mResetGotFocus on the field being left.
        If e.KeyCode = Keys.F1 Then
            Me.btnF1.Focus()
            Call btnF1_Click(sender, e)
        End If

        If Me.btnF3.Visible = True Then
            If e.KeyCode = Keys.F3 Then
                Me.btnF3.Focus()
                Call btnF3_Click(sender, e)
            End If
        End If

        If Me.btnF5.Visible = True Then
            If e.KeyCode = Keys.F5 Then
                Me.btnF5.Focus()
                Call btnF5_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmDenp02b_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is marked handled here; Enter handling for the boxes is done in mctlInput_KeyDown.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        If Me.btnF5.Visible = True Then

            ' After the lookup dialog closes, focus goes back to the matching box, and its
            ' GotFocus copies in gstrCode if it is set by then.
            If mintHelpScn = 1 Then
                frmUTokui_h.ShowDialog()
                Me.txtInput1.Focus()
            End If

            If mintHelpScn = 2 Then
                frmNyukin_h.ShowDialog()
                Me.txtInput2.Focus()
            End If

        End If
    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click

        Dim intRtn As Integer

        intRtn = MsgBox("入金明細データを削除します。", MsgBoxStyle.YesNo, "確認")

        ' Deleting clears the customer, billing customer, description and amount, then saves
        ' through F1 and closes; on reopening, customer 0 shows the deleted-slip message.
        If intRtn = vbYes Then
            gudtUriDen.intTokui = 0
            gudtUriDen.intSeikyu = 0
            gudtUriDen.strTeki = ""
            gudtUriDen.dblUtanka = 0

            Call btnF1_Click(sender, e)
        Else
            Me.txtInput0.Focus()
        End If

    End Sub

    '*--------------------------------------------------------------------------------------
    '* 機能: コントロールフォーカス取得時処理
    '* 引数: sender ... イベント発生元オブジェクト
    '*       e      ... イベント発生時状態オブジェクト
    '* 戻値: 無し
    '*--------------------------------------------------------------------------------------
    Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' 更新している場合元に戻す
        If TypeOf mctlControl Is TextBox Then
            ' Text is restored only when the previous control was a TextBox and no Enter committed
            ' it, e.g. "ABC" edited to "ABCD" then left with the Down key goes back to "ABC".
            If Not mblnChangeInput Then
                mctlControl.Text = mstrChangeInput
            End If
        End If

        ' The newly focused control and its current text become the baseline for the next focus
        ' change.
        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False

    End Sub

    ''' <summary>
    ''' The buttons also call mResetGotFocus, so clicking one after typing in a box without Enter
    ''' reverts that box first.
    ''' </summary>
    Private Sub btnF1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub frmDenp02b_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close not started by btnF1_Click is cancelled with a message, so the form can only
        ' be left through the F1 save.
        If mblnClose = False Then
            MsgBox("‘登録(F1)’ボタンで終了して下さい。", MsgBoxStyle.OkOnly, "確認")
            e.Cancel = True
        End If
    End Sub

End Class
