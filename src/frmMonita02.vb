' Shows one customer's ledger over a date range: three text boxes take a customer code and start
' and end dates, and a search fills an eight-column grid with dated entries and a running balance.
' The search reads the customer's stored balance, then mblnSyuKei001 scans two sales files in
' turn, adding entries dated before the range to that balance and copying in-range entries into a
' temporary file while gcoSort orders them. The grid then replays the temporary records in sorted
' order. mblnStop, set by F1 or by closing the form, is polled between records. mResetGotFocus
' restores a box's text when its edit was not accepted with Enter.
Option Explicit On

Public Class frmMonita02
    ''' <summary>
    ''' The control that last had focus, its text on entry (mstrChangeInput), and whether Enter
    ''' accepted a new value (mblnChangeInput); together they let mResetGotFocus undo edits that
    ''' were never accepted.
    ''' </summary>
    Private mctlControl As Control
    Private mctlInput(2) As TextBox
    ''' <summary>
    ''' Digit at the end of the focused text box's name, so "txtInput2" gives 2; the arrow-key
    ''' handlers use it to index mctlInput.
    ''' </summary>
    Private mintIndex As Integer
    Private mstrChangeInput As String
    Private mblnChangeInput As Boolean
    Private mintHelpScn As Integer              'HELP画面フラグ = 0:該当なし,1=TOKUI,2=TENP
    Private mblnStop As Boolean                 '中止フラグ
    Private mintTokui As Integer                '得意先
    Private mintDate1 As Integer                '開始日付
    Private mintDate2 As Integer                '終了日付
    ''' <summary>
    ''' Running balance: it starts from the customer record, takes pre-range entries during
    ''' extraction, and then each grid row.
    ''' </summary>
    Private mdblKuri As Double
    ''' <summary>
    ''' Sum of in-range sales lines whose strTeki starts with none of four excluded prefixes; only
    ''' mblnSyuKei001 adds to it.
    ''' </summary>
    Private mdblTaxKin As Double


    Private Sub frmMonita02_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim wstrDate As String
        Dim wintI As Integer

        For wintI = 0 To 2
            mctlInput(wintI) = New TextBox
        Next
        ' The array entries are pointed at the designer boxes so the shared handlers can be
        ' attached and indexed in a loop.
        mctlInput(0) = txtInput0
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2

        For wintI = 0 To 2
            AddHandler mctlInput(wintI).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(wintI).KeyDown, AddressOf mctlInput_KeyDown
        Next

        ' Starting as accepted keeps mResetGotFocus from overwriting the first box's text on the
        ' first focus change.
        mblnChangeInput = True

        grdGrid.ColumnCount = 8
        For wintI = 0 To 7
            grdGrid.Item(wintI, 0).Value = ""
        Next
        grdGrid.Item(0, 0).Selected = False
        grdGrid.AllowUserToAddRows = False

        mblnStop = False

        ' yyyyMMdd read as a number minus 10000 is the same day one year earlier, e.g. 20240315
        ' becomes 20230315.
        wstrDate = CInt(Format(Date.Today, "yyyyMMdd") - 10000)

        txtInput1.Text = gstrDate6(wstrDate)
        ' The date fields are set from the defaults here, so the search button can be offered
        ' before the user edits either date.
        mintDate1 = gintDate6(txtInput1.Text)

        wstrDate = Format(Date.Today, "yyyyMMdd")

        txtInput2.Text = gstrDate6(wstrDate)
        mintDate2 = gintDate6(txtInput2.Text)

    End Sub

    Private Sub frmMonita02_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marks the Enter character as handled at form level so it goes no further; the KeyDown
        ' handlers do the real Enter processing.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmMonita02_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frmMonita02_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While a search runs, closing only requests a stop, as F1 does, so the loops end and
        ' close their files before the form can go.
        If pbrProg0.Visible = True Then
            mblnStop = True
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' On return from the lookup dialog this takes the selected code and replays Enter; otherwise
    ''' it sets the help text and discards any result shown in the grid.
    ''' </summary>
    Private Sub mctlInput_GotFocus(sender As Object, e As System.EventArgs)

        Dim wstrItem As String
        ' Runs first so the control being left has its unaccepted edit restored before this box
        ' becomes current.
        Call mResetGotFocus(sender, e)

        '共用コード入力時の処理
        If gstrCode <> "" And mintHelpScn > 0 Then
            If mintHelpScn = 1 Then
                Me.txtInput0.Text = gstrCode     '得意先コードを戻す
            End If
            gstrCode = ""   '共用コードを初期化
            mintHelpScn = 0     'HELP画面制御を初期化
            gintRecode = 0      'レコード番号を初期化

            'アクティブコントロールを再現(Win98対応)
            My.Application.DoEvents()
            ' The queued Enter reaches mctlInput_KeyDown, which checks the returned code exactly
            ' as if it had been typed.
            SendKeys.Send("{ENTER}")

            Exit Sub
        End If

        If CType(sender, TextBox).Name = "txtInput0" Then
            lblHelpMsg.Text = "表示する請求先を得意先コードで入力して下さい。"
            btnF5.Visible = True
            mintHelpScn = 1
        End If

        If CType(sender, TextBox).Name = "txtInput1" Then
            lblHelpMsg.Text = "開始日付を入力して下さい。"
            btnF5.Visible = False
        End If

        If CType(sender, TextBox).Name = "txtInput2" Then
            lblHelpMsg.Text = "終了日付を入力して下さい。"
            btnF5.Visible = False
        End If

        ' Any focus on an input box empties and disables the grid, so a result never stays next to
        ' changed conditions.
        grdGrid.RowCount = 0
        grdGrid.Enabled = False

        btnF1.Text = "終了(F1)"
        ' The search is offered only with a customer chosen and a start date no later than the end
        ' date; equal dates still allow it, and a start date one greater hides it.
        If mintTokui > 0 And mintDate1 > 0 And mintDate1 <= mintDate2 Then
            btnF3.Visible = True
        Else
            btnF3.Visible = False
        End If

        '選択領域を再設定(Win98対応)
        wstrItem = Me.ActiveControl.Text
        Me.ActiveControl.Text = ""
        Me.ActiveControl.Text = wstrItem

    End Sub
    Private Sub mctlInput_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        '---------------------》》　修正

        If e.KeyCode = Keys.Enter Then

            ' Only a value accepted below is kept; a refused one is restored on leaving the box.
            mblnChangeInput = False

            '入力値確認処理(入力ミスがあれば、orFocusを返す)
            Select Case Me.ActiveControl.Name

                Case "txtInput0"          '請求先　　　---------------------修正
                    ' The code reads gudtUTokui right after this lookup, so it relies on the
                    ' lookup filling that record.
                    If gintTokui(Trim(txtInput0.Text)) = 0 Then
                        Exit Sub
                    End If
                    mintTokui = gintTokui(Trim(txtInput0.Text))
                    txtInput0.Text = Trim(gudtUTokui.strCode)   '---------------------追加
                    lblTokui.Text = Trim(gudtUTokui.strNa)      '---------------------追加
                    ' Set before Focus because moving focus raises GotFocus at once, and
                    ' mResetGotFocus reads this flag to decide whether to restore the old text.
                    mblnChangeInput = True
                    mctlInput(1).Focus()
                Case "txtInput1"          '開始日付
                    If gintDate6(txtInput1.Text) = 0 Then
                        Exit Sub
                    End If
                    mintDate1 = gintDate6(txtInput1.Text)
                    txtInput1.Text = gstrDate6(mintDate1)
                    mblnChangeInput = True
                    mctlInput(2).Focus()
                Case "txtInput2"          '終了日付
                    If gintDate6(txtInput2.Text) = 0 Then
                        Exit Sub
                    End If
                    mintDate2 = gintDate6(txtInput2.Text)
                    txtInput2.Text = gstrDate6(mintDate2)
                    mblnChangeInput = True
                    mctlInput(0).Focus()
            End Select

        End If
        '移動制御キーへの対応処理
        If e.KeyCode = Keys.Left Then
            ' Left only leaves the box when the caret is at position 0 with nothing selected, so
            ' normal caret movement inside the text still works.
            If mctlInput(mintIndex).SelectionStart = 0 And mctlInput(mintIndex).SelectionLength = 0 Then
                SendKeys.Send("+{tab}")
            End If
        End If

        If e.KeyCode = Keys.Right Then
            ' Right moves on only when the caret sits after the last character.
            If mctlInput(mintIndex).SelectionStart = Len(mctlInput(mintIndex).Text) Then
                SendKeys.Send("{tab}")
            End If
        End If

        If e.KeyCode = Keys.Up Then            '上のコントロールへ移動

            ' Up cycles 0 to 1 to 2 to 0, and Down cycles in the reverse order.
            If Me.ActiveControl.Name = "txtInput0" Then
                txtInput1.Focus()
                Exit Sub
            End If
            If Me.ActiveControl.Name = "txtInput1" Then
                txtInput2.Focus()
                Exit Sub
            End If
            If Me.ActiveControl.Name = "txtInput2" Then
                txtInput0.Focus()
                Exit Sub
            End If

        End If

        If e.KeyCode = Keys.Down Then          '下のコントロールへ移動

            If Me.ActiveControl.Name = "txtInput0" Then
                txtInput2.Focus()
                Exit Sub
            End If
            If Me.ActiveControl.Name = "txtInput2" Then
                txtInput1.Focus()
                Exit Sub
            End If
            If Me.ActiveControl.Name = "txtInput1" Then
                txtInput0.Focus()
                Exit Sub
            End If

        End If
        '入力値削除キー(ESC)への対応処理
        If e.KeyCode = Keys.Escape Then
            ' The box is only cleared on screen; unless Enter then accepts a value, the old text
            ' returns when focus leaves.
            Me.ActiveControl.Text = ""
        End If


    End Sub

    Private Sub frmMonita02_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 works in every state; F3 and F5 act only while their buttons are visible.
        If e.KeyCode = Keys.F1 Then
            '中止
            Call btnF1_Click(sender, e)       '終了
        End If

        If e.KeyCode = Keys.F3 And btnF3.Visible Then
            '検索
            btnF3.Focus()
            Call btnF3_Click(sender, e)
        End If

        If e.KeyCode = Keys.F5 And btnF5.Visible Then
            '参照
            btnF5.Focus()
            Call btnF5_Click(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Three states: during a search it only sets mblnStop, with input boxes active it closes the
    ''' form, and with a result shown it re-enables input.
    ''' </summary>
    Private Sub btnF1_Click(sender As Object, e As System.EventArgs) Handles btnF1.Click
        Dim wintI As Integer
        If pbrProg0.Visible = True Then
            mblnStop = True
            Exit Sub
        End If
        '終了処理
        If grdGrid.Enabled = False Then
            Call Me.Close()
            Exit Sub
        End If


        btnF1.Text = "終了(F1)"

        For wintI = 0 To 2
            mctlInput(wintI).Enabled = True
        Next

        ' Focusing the first box raises its GotFocus, which also clears and disables the grid.
        txtInput0.Focus()

    End Sub

    Private Sub btnF3_Click(sender As Object, e As System.EventArgs) Handles btnF3.Click
        Dim wintI As Integer
        Dim ws1 As String
        Dim wdblVal As Double
        Dim wintRecCnt As Integer
        Dim wintTarget As Integer
        Dim wintGyo As Integer

        ' Every per-search counter and accumulator is reset here because the extraction only adds
        ' to them.
        mblnStop = False
        mdblKuri = 0
        gintSortKensu = 0

        For wintI = 0 To 2
            mctlInput(wintI).Enabled = False
            mctlInput(wintI).BackColor = mctlInput(wintI).BackColor
        Next
        btnF3.Visible = False
        btnF5.Visible = False

        pbrProg0.Visible = True
        pbrProg1.Visible = True
        pbrProg2.Visible = True

        pbrProg0.Value = 0
        pbrProg1.Value = 0
        pbrProg2.Value = 0

        btnF1.Focus()
        btnF1.Text = "中止(F1)"
        grdGrid.Enabled = False

        My.Application.DoEvents()

        ' The customer file is random access with fixed-length records, and mintTokui is used
        ' directly as the record number.
        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))

        FileGet(1, gudtUTokui, mintTokui)

        mdblKuri = gudtUTokui.dblKin2 + mdblKuri

        ' FileClose with no arguments closes every open file number, which is how each stage ends.
        FileClose()

        ' Opening the temporary file for output and closing it again empties it, so both
        ' extraction passes append to a fresh file.
        FileOpen(3, gDbTmp001 & "tmp", OpenMode.Output)
        FileClose()

        ' File 4 is the sales file scanned by mblnSyuKei001, and file 1 is the temporary file it
        ' appends to.
        FileOpen(4, gDbUriDen & "NEN", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))

        FileOpen(1, gDbTmp001 & "tmp", OpenMode.Random, , , Len(gudtUriDen))
        ws1 = "処理を中断しました。"

        '売上・仕入ファイルの抽出処理
        If mblnSyuKei001(0) = True Then
            ws1 = "処理を中断しました。"
            GoTo TEKIYOU_ERR
        End If

        FileClose()
        '完了
        pbrProg0.Value = pbrProg0.Maximum

        ' The second pass scans the "DAT" sales file, and because the temporary file is not
        ' emptied again, its records follow those of the first pass.
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
        FileOpen(1, gDbTmp001 & "tmp", OpenMode.Random, , , Len(gudtUriDen))
        ws1 = "処理を中断しました。"
        If mblnSyuKei001(1) = True Then
            ws1 = "処理を中断しました。"
            GoTo TEKIYOU_ERR
        End If

        FileClose()
        pbrProg1.Value = pbrProg1.Maximum

        '売上ファイルの読込処理
        wintRecCnt = 1
        ' Row 0 always carries the balance brought forward, built from the stored balance plus
        ' every matching entry dated before the range.
        grdGrid.RowCount = 1
        grdGrid.Item(0, wintRecCnt - 1).Value = ""
        grdGrid.Item(1, wintRecCnt - 1).Value = "前回請求額"
        grdGrid.Item(2, wintRecCnt - 1).Value = ""
        grdGrid.Item(3, wintRecCnt - 1).Value = ""
        grdGrid.Item(4, wintRecCnt - 1).Value = ""
        grdGrid.Item(5, wintRecCnt - 1).Value = Format(mdblKuri, "###,##0")
        grdGrid.Item(6, wintRecCnt - 1).Value = ""
        grdGrid.Item(7, wintRecCnt - 1).Value = ""

        FileOpen(1, gDbTmp001 & "tmp", OpenMode.Random, , , Len(gudtUriDen))
        ' File 2 is the customer file, used only to fetch names for entries billed to this
        ' customer under another customer code.
        FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        FileOpen(3, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))


        ' With no in-range records the grid shows just the brought-forward row.
        If gintSortKensu <= 0 Then GoTo EXIT_GRIDOUT
        pbrProg2.Maximum = gintSortKensu

        wintGyo = 0
        Do Until wintGyo = gintSortKensu
            wintGyo = wintGyo + 1

            pbrProg2.Value = wintGyo                          'プログレスバー

            ' gintJuni gives the sorted position's slot and gintJunban that slot's record number
            ' in the temporary file.
            wintTarget = gintJunban(gintJuni(wintGyo))

            gudtUriDen.strTeki = ""

            FileGet(1, gudtUriDen, wintTarget)

            wintRecCnt = wintRecCnt + 1
            grdGrid.RowCount = grdGrid.RowCount + 1

            grdGrid.Item(0, wintRecCnt - 1).Value = gstrDate8(gudtUriDen.intHi1)    '売上日付
            grdGrid.Item(1, wintRecCnt - 1).Value = Trim(gudtUriDen.strTeki)    '摘要

            ' A negative intSyo marks a payment: its amount is dblUtanka, shown in the amount
            ' column and subtracted from the balance.
            If gudtUriDen.intSyo < 0 Then
                grdGrid.Item(2, wintRecCnt - 1).Value = ""
                grdGrid.Item(3, wintRecCnt - 1).Value = "入金"
                grdGrid.Item(4, wintRecCnt - 1).Value = Format$(gudtUriDen.dblUtanka, "###,###")
                mdblKuri = mdblKuri - gudtUriDen.dblUtanka
                grdGrid.Item(5, wintRecCnt - 1).Value = Format(mdblKuri, "###,##0")

            Else
                ' Whole numbers print without decimals and fractions with one, so 3 prints as "3"
                ' and 2.5 as "2.5"; a zero prints as an empty cell under "###,###".
                If gudtUriDen.sngSuryo = Fix(gudtUriDen.sngSuryo) Then
                    grdGrid.Item(2, wintRecCnt - 1).Value = Format$(gudtUriDen.sngSuryo, "###,###")
                Else
                    grdGrid.Item(2, wintRecCnt - 1).Value = Format$(gudtUriDen.sngSuryo, "###,##0.0")
                End If

                If gudtUriDen.dblUtanka = Fix(gudtUriDen.dblUtanka) Then
                    grdGrid.Item(3, wintRecCnt - 1).Value = Format$(gudtUriDen.dblUtanka, "###,###")
                Else
                    grdGrid.Item(3, wintRecCnt - 1).Value = Format$(gudtUriDen.dblUtanka, "###,##0.0")
                End If

                If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                    ' Rounding adds srtHasu tenths plus 0.009 away from zero and then truncates;
                    ' for 3 × 33.5 = 100.5, srtHasu 5 gives Fix(101.009) = 101 and srtHasu 0 gives
                    ' 100, and -100.5 rounds to -101 the same way.
                    wdblVal = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - (gudtSettei.srtHasu / 10) - 0.009)
                Else
                    wdblVal = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + (gudtSettei.srtHasu / 10) + 0.009)
                End If
                grdGrid.Item(4, wintRecCnt - 1).Value = Format$(wdblVal, "###,###")

                mdblKuri = mdblKuri + wdblVal

                grdGrid.Item(5, wintRecCnt - 1).Value = Format(mdblKuri, "###,##0")
                grdGrid.Item(6, wintRecCnt - 1).Value = gudtUriDen.intDenRec

                ' The name column is filled only for entries that matched through intSeikyu under
                ' another customer code; the selected customer's own entries leave it blank.
                If mintTokui = gudtUriDen.intTokui Then
                    gudtUTokuiTmp.strNa = ""
                Else
                    gudtUTokuiTmp.strNa = ""
                    FileGet(2, gudtUTokuiTmp, gudtUriDen.intTokui)
                End If
                grdGrid.Item(7, wintRecCnt - 1).Value = Trim(gudtUTokuiTmp.strNa)
            End If

            ' Lets F1 or a close request set mblnStop between rows.
            My.Application.DoEvents()

            If mblnStop = True Then GoTo TEKIYOU_ERR
        Loop

EXIT_GRIDOUT:
        FileClose()

        grdGrid.AllowUserToAddRows = False
        grdGrid.ReadOnly = True

        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False

        ' After the loop the row count is at least 1 because of the brought-forward row.
        If wintRecCnt > 0 Then
            grdGrid.Enabled = True
            lblHelpMsg.Text = "得意先台帳を表示しました。"
            grdGrid.Focus()
        Else
            grdGrid.Enabled = False
            For wintI = 0 To 2
                mctlInput(wintI).Enabled = True
            Next
            txtInput0.Focus()
        End If

        ' The shared sort arrays are shrunk back to one element so the next search starts its
        ' count at 1.
        ReDim gdblHikaku(0)
        ReDim gdblTemp(0)
        ReDim gintJuni(0)
        ReDim gintJunban(0)

        Exit Sub

        '中止指定時の処理
TEKIYOU_ERR:

        FileClose()
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        If wintRecCnt > 0 Then
            grdGrid.Enabled = True
            lblHelpMsg.Text = "得意先台帳を表示しました。"
            grdGrid.Focus()
        Else
            grdGrid.Enabled = False
            For wintI = 0 To 2
                mctlInput(wintI).Enabled = True
            Next
            txtInput0.Focus()
        End If

        ReDim gdblHikaku(0)
        ReDim gdblTemp(0)
        ReDim gintJuni(0)
        ReDim gintJunban(0)

    End Sub

    Private Sub mResetGotFocus(sender As Object, e As System.EventArgs)

        '前コントロールの内容確認処理(空の場合は規定の値を制度する)
        If TypeOf mctlControl Is TextBox Then
            ' The previous text box loses its edit unless Enter accepted it.
            If mblnChangeInput = False Then
                mctlControl.Text = mstrChangeInput
            End If
        End If

        'テキストボックスの場合のインデックス取得
        If TypeOf Me.ActiveControl Is TextBox Then
            ' The index comes from the sender's name but only when a text box is active, so focus
            ' on a button keeps the last box's index.
            mintIndex = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))
        End If

        'コントロールをカレントに設定
        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False

    End Sub

    Private Sub btnF1_GotFocus(sender As Object, e As System.EventArgs) Handles btnF1.GotFocus

        Call mResetGotFocus(sender, e)

    End Sub

    Private Sub btnF3_GotFocus(sender As Object, e As System.EventArgs) Handles btnF3.GotFocus

        Call mResetGotFocus(sender, e)

    End Sub

    Private Sub btnF5_GotFocus(sender As Object, e As System.EventArgs) Handles btnF5.GotFocus

        Call mResetGotFocus(sender, e)

    End Sub

    Private Sub btnF5_Click(sender As Object, e As System.EventArgs) Handles btnF5.Click
        If btnF5.Visible = False Then
            Exit Sub
        End If
        ' After the modal lookup closes, focusing the first box lets mctlInput_GotFocus take any
        ' code the lookup left in gstrCode.
        frmUTokui_h.ShowDialog()

        txtInput0.Focus()
    End Sub

    ''' <summary>
    ''' Scans sales file 4 record by record; intProg chooses which progress bar to drive. It returns
    ''' True only when mblnStop interrupts the scan.
    ''' </summary>
    Private Function mblnSyuKei001(ByVal intProg As Integer) As Boolean
        Dim wintI As Integer
        Dim wdblVal As Double
        Dim wblnErrFlg As Boolean
        Dim wintCnt As Integer

        mblnSyuKei001 = False

        '売上ファイルの読込処理
        If LOF(4) / Len(gudtUriDen) <= 0 Then Exit Function

        If intProg = 0 Then
            pbrProg0.Maximum = LOF(4) / Len(gudtUriDen)
        Else
            pbrProg1.Maximum = LOF(4) / Len(gudtUriDen)
        End If

        wintI = 0
        Do Until wintI = LOF(4) / Len(gudtUriDen)
            wintI = wintI + 1

            If intProg = 0 Then
                pbrProg0.Value = wintI                          'プログレスバー
            Else
                pbrProg1.Value = wintI                          'プログレスバー
            End If

            FileGet(4, gudtUriDen, wintI)


            wblnErrFlg = False
            ' A record matches when the customer is either its intTokui or its intSeikyu, and it
            ' is kept only if dated no later than the end date.
            If mintTokui <> gudtUriDen.intTokui And mintTokui <> gudtUriDen.intSeikyu Then
                wblnErrFlg = True
            End If

            If gudtUriDen.intHi1 > mintDate2 Then           '終了日付未満
                wblnErrFlg = True

            End If

            '計上データかチェック
            If wblnErrFlg = False Then
                If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                    wdblVal = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - (gudtSettei.srtHasu / 10) - 0.009)
                Else
                    wdblVal = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + (gudtSettei.srtHasu / 10) + 0.009)
                End If

                ' Matching entries before the start date go only into the brought-forward balance
                ' and are not listed.
                If gudtUriDen.intHi1 < mintDate1 Then                '開始日付未満
                    If gudtUriDen.intSyo < 0 Then
                        ' A payment's amount is dblUtanka, as in the grid rows.
                        mdblKuri = mdblKuri - gudtUriDen.dblUtanka
                    Else
                        mdblKuri = mdblKuri + wdblVal
                    End If
                Else

                    If gudtUriDen.intSyo >= 0 Then              '売上(税額計算対象売上行)
                        wblnErrFlg = False
                        ' Lines whose strTeki starts with any of these four prefixes stay out of
                        ' mdblTaxKin but are still listed.
                        If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 2) = "税込" Then wblnErrFlg = True
                        If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 2) = "立替" Then wblnErrFlg = True
                        If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 3) = "非課税" Then wblnErrFlg = True
                        If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 3) = "消費税" Then wblnErrFlg = True
                        If wblnErrFlg = False Then
                            mdblTaxKin = mdblTaxKin + wdblVal
                        End If
                    End If
                    ' The next record number is the current record count plus one, so FilePut
                    ' appends; after three stored records the new one becomes record 4.
                    wintCnt = LOF(1) / Len(gudtUriDen) + 1
                    FilePut(1, gudtUriDen, wintCnt)

                    gintSortKensu = wintCnt
                    ' Preserve keeps the earlier entries while each array grows by one slot for
                    ' the new record.
                    ReDim Preserve gdblHikaku(gintSortKensu)
                    ReDim Preserve gdblTemp(gintSortKensu)
                    ReDim Preserve gintJuni(gintSortKensu)
                    ReDim Preserve gintJunban(gintSortKensu)

                    gintJunban(gintSortKensu) = wintCnt
                    ' The record's date is stored as the comparison key and its temporary-file
                    ' record number in gintJunban; gcoSort runs after every addition.
                    gdblHikaku(gintSortKensu) = gudtUriDen.intHi1

                    Call gcoSort()
                End If
            End If
            My.Application.DoEvents()
            If mblnStop = True Then
                mblnSyuKei001 = True
                Exit Function
            End If
        Loop

    End Function

End Class
