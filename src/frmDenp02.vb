' Payment slip entry form for up to mcintMaxNo lines, each with date, customer, payment category,
' summary and amount, entered ten rows per screen. At load the ten rows of designer controls are
' gathered into arrays, and shared handlers find their row from the last digit of the sender's
' name. Each field's GotFocus checks that the earlier fields of the line are filled, and its
' KeyDown validates on Enter, stores into the line arrays and moves on. Several LostFocus handlers
' clear the line when a required value is missing. Function keys save or quit, insert or delete
' lines, discard the slip, open lookup dialogs and switch forms.
Partial Public Class frmDenp02

    ''' <summary>
    ''' Text box that had focus before the current one; mResetGotFocus reverts it, and the Enter
    ''' handlers compare its text with mstrChangeInput.
    ''' </summary>
    Dim mctlControl As Control     '前のコントロールを待避
    ''' <summary>
    ''' Screen controls by row 0 to 9; the No. label holds the line number shown on that row.
    ''' </summary>
    Dim mctlLabel(9) As Label     'No.
    Dim mctlTokui_lbl(9) As Label '得意先名称
    Dim mctlDate(9) As TextBox     '入金日付
    Dim mctlTokui(9) As TextBox   'テキスト
    Dim mctlKubun(9) As TextBox   '入金区分
    Dim mctlTeki(9) As TextBox    '摘要
    Dim mctlKin(9) As TextBox      '請求額
    ''' <summary>
    ''' Digits typed so far in the amount field, without separators, e.g. "-1200"; emptied whenever
    ''' mTextRev runs.
    ''' </summary>
    Dim mstrSuji As String        '数値キーの前データの待避保存域
    ''' <summary>
    ''' Holds the current line number, 1 to mcintMaxNo, not a page number.
    ''' </summary>
    Dim mintNo As Integer         '現在のページ№
    Dim mintRow As Integer        '画面行№(0～9)
    ''' <summary>
    ''' Number of lines in use; the last one is the line currently open for input.
    ''' </summary>
    Dim mintMaxNo As Integer      '画面最大№(1～n)
    ''' <summary>
    ''' Text of the focused box on arrival, and whether Enter has confirmed it; False means the box
    ''' is reverted when focus leaves.
    ''' </summary>
    Dim mstrChangeInput As String '変更前データ待避
    Dim mblnChangeInput As Boolean '変更前データフラグ
    ''' <summary>
    ''' Set to 10 for customer lookup and 11 for category lookup, and to 0 once a lookup result is
    ''' applied; mscnRowCls clears a line only when it is 0.
    ''' </summary>
    Dim mintHelpScn As Integer    'ヘルプ画面
    ''' <summary>
    ''' The line arrays below are sized from this value and used from index 1.
    ''' </summary>
    Dim mcintMaxNo As Integer = 30  '伝票最大入力行№
    Dim mstrDate(mcintMaxNo) As String  '
    Dim mstrTokui(mcintMaxNo) As String '
    Dim mstrTokuiNa(mcintMaxNo) As String '
    Dim mintTokui(mcintMaxNo) As Integer    'データ　保存域
    Dim msrtKubun(mcintMaxNo) As Integer
    Dim mstrTeki(mcintMaxNo) As String
    Dim mdblKin(mcintMaxNo) As Double

    Private Sub frmDenp02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intCnt As Integer

        For intCnt = 0 To 9

            mctlLabel(intCnt) = New Label
            mctlDate(intCnt) = New TextBox
            mctlTokui(intCnt) = New TextBox
            mctlTokui_lbl(intCnt) = New Label
            mctlKubun(intCnt) = New TextBox
            mctlTeki(intCnt) = New TextBox
            mctlKin(intCnt) = New TextBox

        Next

        ' The designer controls replace the instances created above, so the arrays refer to the
        ' visible controls.
        mctlLabel(0) = lblNo0
        mctlLabel(1) = lblNo1
        mctlLabel(2) = lblNo2
        mctlLabel(3) = lblNo3
        mctlLabel(4) = lblNo4
        mctlLabel(5) = lblNo5
        mctlLabel(6) = lblNo6
        mctlLabel(7) = lblNo7
        mctlLabel(8) = lblNo8
        mctlLabel(9) = lblNo9

        mctlDate(0) = txtDate0
        mctlDate(1) = txtDate1
        mctlDate(2) = txtDate2
        mctlDate(3) = txtDate3
        mctlDate(4) = txtDate4
        mctlDate(5) = txtDate5
        mctlDate(6) = txtDate6
        mctlDate(7) = txtDate7
        mctlDate(8) = txtDate8
        mctlDate(9) = txtDate9

        mctlTokui(0) = txtTokui0
        mctlTokui(1) = txtTokui1
        mctlTokui(2) = txtTokui2
        mctlTokui(3) = txtTokui3
        mctlTokui(4) = txtTokui4
        mctlTokui(5) = txtTokui5
        mctlTokui(6) = txtTokui6
        mctlTokui(7) = txtTokui7
        mctlTokui(8) = txtTokui8
        mctlTokui(9) = txtTokui9

        mctlTokui_lbl(0) = lblTokui0
        mctlTokui_lbl(1) = lblTokui1
        mctlTokui_lbl(2) = lblTokui2
        mctlTokui_lbl(3) = lblTokui3
        mctlTokui_lbl(4) = lblTokui4
        mctlTokui_lbl(5) = lblTokui5
        mctlTokui_lbl(6) = lblTokui6
        mctlTokui_lbl(7) = lblTokui7
        mctlTokui_lbl(8) = lblTokui8
        mctlTokui_lbl(9) = lblTokui9

        mctlKubun(0) = txtKubun0
        mctlKubun(1) = txtKubun1
        mctlKubun(2) = txtKubun2
        mctlKubun(3) = txtKubun3
        mctlKubun(4) = txtKubun4
        mctlKubun(5) = txtKubun5
        mctlKubun(6) = txtKubun6
        mctlKubun(7) = txtKubun7
        mctlKubun(8) = txtKubun8
        mctlKubun(9) = txtKubun9

        mctlTeki(0) = txtTeki0
        mctlTeki(1) = txtTeki1
        mctlTeki(2) = txtTeki2
        mctlTeki(3) = txtTeki3
        mctlTeki(4) = txtTeki4
        mctlTeki(5) = txtTeki5
        mctlTeki(6) = txtTeki6
        mctlTeki(7) = txtTeki7
        mctlTeki(8) = txtTeki8
        mctlTeki(9) = txtTeki9

        mctlKin(0) = txtKin0
        mctlKin(1) = txtKin1
        mctlKin(2) = txtKin2
        mctlKin(3) = txtKin3
        mctlKin(4) = txtKin4
        mctlKin(5) = txtKin5
        mctlKin(6) = txtKin6
        mctlKin(7) = txtKin7
        mctlKin(8) = txtKin8
        mctlKin(9) = txtKin9

        ' Every row shares one handler per field and event; only the amount box also gets KeyPress
        ' digit handling.
        For intCnt = 0 To 9
            AddHandler mctlDate(intCnt).GotFocus, AddressOf mctlDate_GotFocus '入金日付のgotFocusｲﾍﾞｰﾄ
            AddHandler mctlDate(intCnt).KeyDown, AddressOf mctlDate_KeyDown  '入金日付のｷｰイベント

            AddHandler mctlTokui(intCnt).GotFocus, AddressOf mctlTokui_GotFocus 'インプットのgotFocusｲﾍﾞｰﾄ
            AddHandler mctlTokui(intCnt).KeyDown, AddressOf mctlTokui_KeyDown     'コントロールのｷｰイベント
            AddHandler mctlTokui(intCnt).LostFocus, AddressOf mctlTokui_LostFocus '入金先のLostFocus

            AddHandler mctlKubun(intCnt).GotFocus, AddressOf mctlKubun_GotFocus
            AddHandler mctlKubun(intCnt).KeyDown, AddressOf mctlKubun_KeyDown    'コントロールのｷｰイベント
            AddHandler mctlKubun(intCnt).LostFocus, AddressOf mctlKubun_LostFocus 'コントロールのLostFocus

            AddHandler mctlTeki(intCnt).GotFocus, AddressOf mctlTeki_GotFocus '摘要のgotFocusｲﾍﾞｰﾄ
            AddHandler mctlTeki(intCnt).KeyDown, AddressOf mctlTeki_KeyDown  '摘要のｷｰイベント
            AddHandler mctlTeki(intCnt).LostFocus, AddressOf mctlTeki_LostFocus '摘要のLostFocus

            AddHandler mctlKin(intCnt).GotFocus, AddressOf mctlKin_GotFocus
            AddHandler mctlKin(intCnt).KeyDown, AddressOf mctlKin_KeyDown
            AddHandler mctlKin(intCnt).KeyPress, AddressOf mctlSuji_KeyPress '金額のkeyPESS
        Next

        Dim strDate As String   '入金日付
        ' A new slip starts with one line dated today in gstrDate6's form, stored in mstrDate(1)
        ' so mSetTextData draws it back into the first row.
        mintMaxNo = 1           '最大行初期化
        mintNo = 1              '現在行初期化
        strDate = Format(Date.Today, "yyyyMMdd")
        txtDate0.Text = gstrDate6(strDate)
        mstrDate(1) = txtDate0.Text
        mblnChangeInput = True      '変更前データフラグ on
        mSetTextData()  '初期画面表示
        txtDate0.Focus()    '入金日付へカーソル移動
    End Sub

    Private Sub frmDenp02_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()
    End Sub

    Private Sub mctlDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '押下ボタン表示(入金日付の場合)
        If Me.ActiveControl.Text = "" And mintNo > 1 Then
            ' An empty date on any line after the first takes the previous line's date. This runs
            ' before mResetGotFocus, so the copied date becomes the baseline and Enter without
            ' changes accepts it unchecked.
            Me.ActiveControl.Text = mstrDate(mintNo - 1)
            mstrDate(mintNo) = mstrDate(mintNo - 1)
        End If
        mResetGotFocus(sender, e)   'フォーカス移動前の処理
        lblHelpMsg.Text = "入金日付を入力して下さい。"
        btnF5.Visible = False
        mTextRev()          '反転処理
    End Sub
    Private Sub mctlDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim intNo As Integer
        Dim strNa As String

        ' Row index from the control name, e.g. txtDate4 gives 4.
        strNa = CType(sender, TextBox).Name     'コントロールの添字(0-9)取得
        intNo = Val(Microsoft.VisualBasic.Right(strNa, 1))

        If e.KeyCode = System.Windows.Forms.Keys.Up Then    'カーソル上キー入力時
            ' Up on row 0 pages back ten lines and Down on row 9 pages forward ten, both through
            ' mChangePage.
            If CType(sender, TextBox).Name = "txtDate0" Then  'コントロール№0の場合
                mChangePage(-10)            '前頁処理
            Else
                If intNo > 0 Then mctlDate(intNo - 1).Focus()       'フォーカス１行前へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Down Then  'カーソル下キー入力時
            If Me.ActiveControl.Name = "txtDate9" Then        'コントロール№9の場合
                mChangePage(10)             '次頁処理
            Else
                mctlDate(intNo + 1).Focus()     'フォーカス１行後へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Left Then  'カーソル左キー入力時
            System.Windows.Forms.SendKeys.Send("+{tab}")
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then 'カーソル右キー入力時
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.ActiveControl.Text = ""
        End If

        'エンターキー入力時
        If e.KeyCode = System.Windows.Forms.Keys.Return Then

            ' Enter validates only when the text differs from its text on arrival. gintDate6
            ' returning 0 leaves focus here with the flag unset, so moving away restores the old
            ' text.
            If mctlControl.Text <> mstrChangeInput Then     'データに変更がある
                '入力データチェック　エラーの場合終了
                If Me.ActiveControl.Text = "" Then Me.ActiveControl.Text = 0
                Dim strDate As String
                strDate = Trim(mctlDate(mintRow).Text)      '入力データ取得
                If gintDate6(strDate) = 0 Then Exit Sub     'エラーの時終了
                ' A valid date is rewritten in gstrDate6's display form and stored for the current
                ' line.
                Me.ActiveControl.Text = gstrDate6(gintDate6(strDate))
                mstrDate(mintNo) = Trim(Me.ActiveControl.Text)
            End If
            ' Setting the flag before Tab keeps mResetGotFocus from reverting the accepted text.
            mblnChangeInput = True      '変更前データフラグ on
            '次のコントロールへ移動
            System.Windows.Forms.SendKeys.Send("{tab}")

        End If
    End Sub
    Private Sub mctlTokui_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mResetGotFocus(sender, e)    'フォーカス移動前の処理
        ' After btnF5_Click refocuses this box, a non-empty gstrCode is put into it and Enter is
        ' sent, so mctlTokui_KeyDown checks it as if typed; DoEvents lets the text update first.
        If gstrCode <> "" Then      'ヘルプからコードを入手した時
            ' Back at 0, mscnRowCls can clear the line again if this code proves invalid.
            mintHelpScn = 0
            mctlTokui(mintRow).Text = gstrCode
            gstrCode = ""
            gintRecode = 0
            My.Application.DoEvents()       'ｲﾍﾞｰﾄ処理の結果内容を反映 
            System.Windows.Forms.SendKeys.Send("{ENTER}")
        Else
            'ヘルプボタン表示
            btnF5.Visible = True
            lblHelpMsg.Text = "入金先を得意先コードで入力して下さい。"
            ' While 10 is set, moving to the F5 button does not clear the line through
            ' mctlTokui_LostFocus.
            mintHelpScn = 10
            mTextRev()          '反転処理
        End If

    End Sub
    Private Sub mctlTokui_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim strNa As String
        Dim intNo As Integer
        Dim intVal As Integer       '得意先コード

        strNa = CType(sender, TextBox).Name
        intNo = Val(Microsoft.VisualBasic.Right(strNa, 1))     'コントロールの№

        If e.KeyCode = System.Windows.Forms.Keys.Up Then    'カーソル上キー入力時
            If CType(sender, TextBox).Name = "txtTokui0" Then  'コントロール№0の場合
                mChangePage(-10)            '前頁処理
            Else
                If intNo > 0 Then mctlTokui(intNo - 1).Focus()       'フォーカス１行前へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Down Then  'カーソル下キー入力時
            If Me.ActiveControl.Name = "txtTokui9" Then        'コントロール№9の場合
                mChangePage(10)             '次頁処理
            Else
                mctlTokui(intNo + 1).Focus()     'フォーカス１行後へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Left Then  'カーソル左キー入力時
            ' Left leaves the field only with the caret at the start and nothing selected, and
            ' Right only with the caret at the end, so arrows still move within the text.
            If mctlTokui(intNo).SelectionStart = 0 And mctlTokui(intNo).SelectionLength = 0 Then
                System.Windows.Forms.SendKeys.Send("+{tab}")
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then 'カーソル右キー入力時
            If mctlTokui(intNo).SelectionStart = Len(mctlTokui(intNo).Text) Then
                System.Windows.Forms.SendKeys.Send("{tab}")
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.ActiveControl.Text = ""
        End If

        'エンターキー入力時
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            If mctlControl.Text <> mstrChangeInput Then     'データに変更がある
                ' gintTokui gives the customer code as a number, and 0 is treated as invalid,
                ' leaving focus here unconfirmed; on success the code and name are read from
                ' gudtUTokui.
                intVal = gintTokui(Me.ActiveControl.Text)          '入力データチェックエラーの場合終了
                If intVal = 0 Then Exit Sub
                Me.ActiveControl.Text = Trim(gudtUTokui.strCode) 'データ格納
                mstrTokui(mintNo) = Trim(gudtUTokui.strCode)
                mstrTokuiNa(mintNo) = Trim(gudtUTokui.strNa)
                ' The name label is indexed by screen row, while the arrays use the line number.
                mctlTokui_lbl(intNo).Text = Trim(gudtUTokui.strNa)
                mintTokui(mintNo) = intVal
            End If
            mblnChangeInput = True      '変更前データフラグ on
            '次のコントロールへ移動
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub mctlTokui_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Leaving the customer field with no accepted code clears the line unless a lookup is
        ' pending.
        If mintTokui(mintNo) = 0 Then        '得意先をクリアした場合
            mscnRowCls()                '行クリア
        End If
    End Sub
    Private Sub mctlKubun_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mResetGotFocus(sender, e)    'フォーカス移動前の処理

        ' Same lookup return path as the customer field, here for a category code.
        If gstrCode <> "" Then      'ヘルプからコードを入手した時
            mctlKubun(mintRow).Text = gstrCode
            gstrCode = ""
            gintRecode = 0
            mintHelpScn = 0
            My.Application.DoEvents()       'ｲﾍﾞｰﾄ処理の結果内容を反映 
            System.Windows.Forms.SendKeys.Send("{ENTER}")
        Else
            ' A category cannot be entered before the customer; focus goes back to the customer
            ' box of the same row.
            If mintTokui(mintNo) = 0 Then        '得意先をクリアした場合
                mctlTokui(mintRow).Focus()
                MsgBox("得意先が入力されていません。", , "入力確認")
            Else
                'ヘルプボタン表示
                btnF5.Visible = True
                lblHelpMsg.Text = "入金区分コードを入力して下さい。"
                mintHelpScn = 11
                mTextRev()          '反転処理
            End If
        End If

    End Sub
    Private Sub mctlKubun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim intNo As Integer
        Dim strNa As String
        Dim intVal As Integer

        strNa = CType(sender, TextBox).Name     'コントロールの添字(0-9)取得
        intNo = Val(Microsoft.VisualBasic.Right(strNa, 1))

        If e.KeyCode = System.Windows.Forms.Keys.Up Then    'カーソル上キー入力時
            If CType(sender, TextBox).Name = "txtKubun0" Then  'コントロール№0の場合
                mChangePage(-10)            '前頁処理
            Else
                ' Row 0 is handled by the name check above, so intNo - 1 is at least 0 here.
                mctlKubun(intNo - 1).Focus()       'フォーカス１行前へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Down Then  'カーソル下キー入力時
            If Me.ActiveControl.Name = "txtKubun9" Then        'コントロール№9の場合
                mChangePage(10)             '次頁処理
            Else
                mctlKubun(intNo + 1).Focus()     'フォーカス１行後へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Left Then  'カーソル左キー入力時
            If mctlKubun(intNo).SelectionStart = 0 And mctlKubun(intNo).SelectionLength = 0 Then
                System.Windows.Forms.SendKeys.Send("+{tab}")
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then 'カーソル右キー入力時
            If mctlKubun(intNo).SelectionStart = Len(mctlKubun(intNo).Text) Then
                ' Right at the end of the text jumps to the summary box of the same row.
                mctlTeki(intNo).Focus()
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.ActiveControl.Text = ""
        End If


        'エンターキー入力時
        If e.KeyCode = System.Windows.Forms.Keys.Return Then

            If mctlControl.Text <> mstrChangeInput Then     'データに変更がある
                '入力データチェック　エラーの場合終了
                intVal = gintNkubun(Me.ActiveControl.Text)
                If intVal = 0 Then Exit Sub
                mstrTeki(mintNo) = Trim(gudtKubun.strNa)
                mctlTeki(mintRow).Text = Trim(gudtKubun.strNa)
                msrtKubun(mintNo) = intVal
            End If
            mblnChangeInput = True      '変更前データフラグ on
            ' Focus goes directly to the summary box rather than through Tab.
            mctlTeki(intNo).Focus()      '次のコントロールへ移動

        End If

    End Sub
    Private Sub mctlKubun_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A line without an accepted category is cleared when leaving the field, unless a lookup
        ' is pending.
        If msrtKubun(mintNo) = 0 Then
            mscnRowCls()
        End If
    End Sub
    Private Sub mctlTeki_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mResetGotFocus(sender, e)    'フォーカス移動前の処理
        ' The summary requires the customer and then the category; the first missing one gets
        ' focus with a message.
        If mintTokui(mintNo) = 0 Then        '得意先をクリアした場合
            mctlTokui(mintRow).Focus()
            MsgBox("得意先が入力されていません。", , "入力確認")
        Else
            If msrtKubun(mintNo) = 0 Then        '入金区分をクリアした場合
                mctlKubun(mintRow).Focus()
                MsgBox("入金区分が入力されていません。", , "入力確認")
            Else
                lblHelpMsg.Text = "摘要を入力して下さい。"
                btnF5.Visible = False
                ' The caret goes to the end of the text, so the copied category name can be
                ' extended.
                mctlTeki(mintRow).SelectionStart = Len(mctlTeki(mintRow).Text)
            End If
        End If
    End Sub
    Private Sub mctlTeki_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim intNo As Integer
        Dim strNa As String

        strNa = CType(sender, TextBox).Name     'コントロールの添字(0-9)取得
        intNo = Val(Microsoft.VisualBasic.Right(strNa, 1))

        If e.KeyCode = System.Windows.Forms.Keys.Up Then    'カーソル上キー入力時
            If CType(sender, TextBox).Name = "txtTeki0" Then  'コントロール№0の場合
                mChangePage(-10)            '前頁処理
            Else
                mctlTeki(intNo - 1).Focus()       'フォーカス１行前へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Down Then  'カーソル下キー入力時
            If Me.ActiveControl.Name = "txtTeki9" Then        'コントロール№9の場合
                mChangePage(10)             '次頁処理
            Else
                mctlTeki(intNo + 1).Focus()     'フォーカス１行後へ
            End If
        End If

        ' Left at the start of the text returns to the category box; Right at the end moves to the
        ' amount.
        If e.KeyCode = System.Windows.Forms.Keys.Left Then  'カーソル左キー入力時
            If mctlTeki(intNo).SelectionStart = 0 And mctlTeki(intNo).SelectionLength = 0 Then
                mctlKubun(intNo).Focus()
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then 'カーソル右キー入力時
            If mctlTeki(intNo).SelectionStart = Len(mctlTeki(intNo).Text) Then
                mctlKin(intNo).Focus()
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.ActiveControl.Text = ""
        End If


        'エンターキー入力時
        If e.KeyCode = System.Windows.Forms.Keys.Return Then

            If mctlControl.Text <> mstrChangeInput Then     'データに変更がある
                '入力データが0の場合
                If Me.ActiveControl.Text = "" Then Me.ActiveControl.Text = 0
                mstrTeki(mintNo) = Trim(Me.ActiveControl.Text)
            End If

            If mstrTeki(mintNo) = "" Then Exit Sub      '入力データ無しの場合終了
            mblnChangeInput = True      '変更前データフラグ on
            mctlKin(intNo).Focus()     '次のコントロールへ移動

        End If

    End Sub

    Private Sub mctlTeki_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Leaving with no stored summary clears the line.
        If mstrTeki(mintNo) = "" Then mscnRowCls()
    End Sub

    Private Sub mctlKin_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mResetGotFocus(sender, e)  'フォーカス移動前の処理
        ' The amount requires customer, category and summary in that order; each failure moves
        ' focus and shows a message.
        If mintTokui(mintNo) = 0 Then        '得意先をクリアした場合
            mctlTokui(mintRow).Focus()
            MsgBox("入金先が入力されていません。", , "入力確認")
        Else
            If msrtKubun(mintNo) = 0 Then        '入金区分をクリアした場合
                mctlKubun(mintRow).Focus()
                MsgBox("入金区分が入力されていません。", , "入力確認")
            Else
                If mstrTeki(mintNo) = "" Then        '摘要をクリアした場合
                    mctlKubun(mintRow).Focus()
                    MsgBox("摘要が入力されていません。", , "入力確認")
                Else
                    lblHelpMsg.Text = "入金金額を入力して下さい。"
                    btnF5.Visible = False
                    ' mTextRev empties the digit buffer, so the first digit typed replaces the
                    ' shown amount: with 5,000 shown, typing 7 displays 7.
                    mTextRev()          '反転処理
                End If
            End If
        End If
    End Sub
    Private Sub mctlKin_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim intNo As Integer        'コントロールの№
        Dim strNa As String

        strNa = CType(sender, TextBox).Name     'コントロールの添字(0-9)取得
        intNo = Val(Microsoft.VisualBasic.Right(strNa, 1))
        '上下左右キー入力時
        If e.KeyCode = System.Windows.Forms.Keys.Up Then    'カーソル上キー入力時
            If CType(sender, TextBox).Name = "txtKin0" Then  'コントロール№0の場合
                mChangePage(-10)            '前頁処理
            Else
                mctlKin(intNo - 1).Focus()       'フォーカス１行前へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Down Then  'カーソル下キー入力時
            If Me.ActiveControl.Name = "txtKin9" Then        'コントロール№9の場合
                mChangePage(10)             '次頁処理
            Else
                mctlKin(intNo + 1).Focus()     'フォーカス１行後へ
            End If
        End If

        If e.KeyCode = System.Windows.Forms.Keys.Left Then  'カーソル左キー入力時
            mctlTeki(intNo).Focus()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then 'カーソル右キー入力時
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.ActiveControl.Text = ""
        End If


        'エンターキー入力時
        If e.KeyCode = System.Windows.Forms.Keys.Return Then

            If mctlControl.Text <> mstrChangeInput Then     'データに変更がある
                '入力データチェック　エラーの場合終了
                If Me.ActiveControl.Text = "" Then Me.ActiveControl.Text = "0"
                If Me.ActiveControl.Text = "-" Then Me.ActiveControl.Text = "0" '"-"のみ入力時の対応

                ' The displayed text, which may hold group separators, is converted to Double on
                ' assignment.
                mdblKin(mintNo) = Me.ActiveControl.Text

                'コントロール計算
                mKingakuKei()
            End If
            ' The total is recomputed only when the amount changed; mAutoPageChk then opens the
            ' next line or page instead of a Tab.
            mblnChangeInput = True      '変更前データフラグ on
            '次のコントロールへ移動
            mAutoPageChk()
        End If
    End Sub
    Private Sub mctlSuji_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Escape or Backspace clears the whole amount, not one character.
        If e.KeyChar = Chr(Keys.Escape) Or e.KeyChar = Chr(Keys.Back) Then
            Me.ActiveControl.Text = ""
            mstrSuji = ""
        Else
            '数値以外は入力不能　、　”.”は入力不能
            If e.KeyChar < "-" Or e.KeyChar > "9" Or e.KeyChar = "/" Then
                ' Keys outside "-" to "9" are dropped, and so is "/". Within that range, "-" and "."
                ' get their own handling below.
                e.KeyChar = ""
            Else
                ' Marks that the minus key changed the sign of the buffer, so no character is
                ' appended.
                Dim blnMinusRev As Boolean      '"-"を反転フラグとする
                Dim dblVal As Double            '金額変換用

                blnMinusRev = False
                If e.KeyChar = "-" Then         '入力キーが"-"の場合
                    e.Handled = True
                    e.KeyChar = ""
                    ' A minus on an empty buffer starts a negative number by showing a lone "-".
                    If Len(mstrSuji) = 0 Then   'データ未入力時先頭に必要
                        Me.ActiveControl.Text = "-"
                        mstrSuji = "-"
                        CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                        Exit Sub
                    Else
                        ' A second minus on a lone "-" empties the field.
                        If mstrSuji = "-" Then
                            Me.ActiveControl.Text = ""
                            mstrSuji = ""
                            Exit Sub
                        End If

                        '入力データ負数変換
                        mstrSuji = Trim(0 - Val(mstrSuji))
                        ' Otherwise minus flips the sign of what was typed: "1200" becomes
                        ' "-1200", shown as -1,200, and another minus turns it back.
                        blnMinusRev = True
                    End If
                End If

                ' A decimal point is dropped, so amounts are whole numbers.
                If e.KeyChar = "." Then         '入力キー"."は無視
                    e.KeyChar = ""
                Else
                    If blnMinusRev = False Then
                        ' Each digit is appended and the whole value is redrawn with separators:
                        ' buffer "123" plus "4" shows 1,234. The caret moves to the end, and the
                        ' key is marked handled so the character is not inserted again.
                        mstrSuji = mstrSuji + e.KeyChar '入力データ格納
                    End If
                    If mstrSuji <> "" Then
                        dblVal = CDbl(mstrSuji)
                        Me.ActiveControl.Text = Format(dblVal, "###,##0")  '入力データ表示('-'付き)
                    End If
                    CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                    e.Handled = True                '入力文字キャンセル
                End If

            End If

        End If

    End Sub
    '
    ' 名称：画面データ表示処理
    ' 説明：1画面(10行)のデータを表示します
    '
    Private Sub mSetTextData()

        Dim intRow As Integer       '画面行№
        Dim intNo As Integer        '現在№

        ' Moving focus to btnF1 runs mResetGotFocus, which settles the previous text box before
        ' the rows are rewritten.
        btnF1.Focus()    'フォーカス移動
        intNo = Fix((mintNo - 1) / 10) * 10  '入力データ№の設定

        If mintMaxNo = 0 Then
            lblPage.Text = ""
        Else
            ' For example, mintNo 14 with 23 lines in use gives Page. 2/3.
            lblPage.Text = "Page. " & Fix((mintNo - 1) / 10) + 1 & "/" & Fix((mintMaxNo - 1) / 10) + 1
        End If

        '10行分のデータをコントロール配列mctlXXX()に設定
        For intRow = 0 To 9
            intNo = intNo + 1
            mctlLabel(intRow).Text = intNo    '№設定
            ' Rows past the last line in use are blanked and disabled, so input can only reach
            ' existing lines.
            If intNo > mintMaxNo Or mintMaxNo = 0 Then 'データ存在なしの場合
                'コントロールを空欄で初期化処理
                mEnavleChange(intRow, False)
                mctlDate(intRow).Text = ""
                mctlTokui(intRow).Text = ""
                mctlTokui_lbl(intRow).Text = ""
                mctlKubun(intRow).Text = ""
                mctlTeki(intRow).Text = ""
                mctlKin(intRow).Text = ""
            Else    'データ存在ありの場合
                mEnavleChange(intRow, True)
                mctlDate(intRow).Text = mstrDate(intNo)     '入金日付設定
                mctlTokui(intRow).Text = mstrTokui(intNo)
                mctlTokui_lbl(intRow).Text = mstrTokuiNa(intNo)

                ' Category 0 means not entered and is shown blank.
                If msrtKubun(intNo) = 0 Then
                    mctlKubun(intRow).Text = ""
                Else
                    mctlKubun(intRow).Text = msrtKubun(intNo) '入金区分
                End If
                mctlTeki(intRow).Text = mstrTeki(intNo)
                mctlKin(intRow).Text = Format(mdblKin(intNo), "#,##0") 'データ表示△(3桁カンマ編集)
            End If
        Next

        ' Focusing row 0's date runs mctlDate_GotFocus, which sets mintRow and mintNo from that
        ' row's label, so after a page change the current line is the page's first.
        mctlDate(0).Focus()     '入金日付にフォーカス移動
    End Sub
    ''' <summary>
    ''' Enables or disables all six controls of one screen row together.
    ''' </summary>
    Private Sub mEnavleChange(ByVal intLine As Integer, ByVal blnSet As Boolean)
        mctlDate(intLine).Enabled = blnSet
        mctlTokui(intLine).Enabled = blnSet
        mctlTokui_lbl(intLine).Enabled = blnSet
        mctlKubun(intLine).Enabled = blnSet
        mctlTeki(intLine).Enabled = blnSet
        mctlKin(intLine).Enabled = blnSet
        '文字の色を調整する
        If blnSet = False Then
            mctlDate(intLine).BackColor = mctlDate(intLine).BackColor
            mctlTokui(intLine).BackColor = mctlTokui(intLine).BackColor
            mctlKubun(intLine).BackColor = mctlKubun(intLine).BackColor
            mctlTeki(intLine).BackColor = mctlTeki(intLine).BackColor
            mctlKin(intLine).BackColor = mctlKin(intLine).BackColor
        End If
    End Sub

    Private Sub frmDenp02_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1, F2 and F4 call the click handlers directly after focusing the button; the F2 and F4
        ' handlers return at once when their button is hidden, while F3, F5 and F8 are checked for
        ' visibility here.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then '登録：終了F1
            btnF1.Focus()                        'フォーカス移動
            btnF1_Click(sender, e)                'クリックイベント発生
        End If
        '行挿入:F2
        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            btnF2.Focus()                        'フォーカス移動
            btnF2_Click(sender, e)
        End If
        '伝票削除：F3

        If btnF3.Visible = True Then            '押下ボタン表示([F3]伝票削除)
            If e.KeyCode = System.Windows.Forms.Keys.F3 Then
                btnF3.Focus()                        'フォーカス移動
                btnF3_Click(sender, e) 'クリックイベント発生
            End If
        End If
        '行削除：F4
        If e.KeyCode = System.Windows.Forms.Keys.F4 Then
            btnF4.Focus()                        'フォーカス移動
            btnF4_Click(sender, e)
        End If

        If btnF5.Visible = True Then            '押下ボタン表示([F5]参照)
            If e.KeyCode = System.Windows.Forms.Keys.F5 Then
                btnF5.Focus()                        'フォーカス移動
                btnF5_Click(sender, e)
            End If
        End If

        '入金修正：F8
        If btnF8.Visible = True Then            '押下ボタン表示([F8]入金修正)
            If e.KeyCode = System.Windows.Forms.Keys.F8 Then
                btnF8_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub frmDenp02_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is marked handled as a character; moving between fields is done by the KeyDown
        ' handlers.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    '
    ' 名称：登録：終了F1クリックイベント
    ' 説明：伝票データをファイルに保存する。または、終了する
    '
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        ' The caption decides the action: save once a second line exists, quit otherwise.
        If btnF1.Text = "登録(F1)" Then
            Dim strDate As String   '入金日付
            ' The last line's date is kept so the next slip starts with it.
            strDate = mstrDate(mintMaxNo)  '現在日付の退避

            ' Saves, then clears all arrays and screen rows, then redraws a single empty line.
            Call mSaveDenpyoData()             'データ保存処理へ
            Call mClearVarName()               'データクリア

            mintNo = 1                 '行数初期化
            mintMaxNo = 1              '行数初期化
            mSetTextData()     '入力データ表示処理へ
            ' Buttons return to the single-line state that mAutoPageChk also sets.
            btnF1.Text = "終了(F1)"            '終了ボタン表示
            btnF2.Visible = False
            btnF3.Visible = False
            btnF4.Visible = False
            btnF5.Visible = False
            btnF8.Visible = True

            txtDate0.Text = strDate            '入金日付の設定
            mstrDate(1) = strDate
            txtDate0.Focus()
        Else
            Me.Close()                         '終了

        End If
    End Sub

    '
    ' 名称：行挿入：F2クリックイベント
    ' 説明：現在行に1行挿入(他行下へ移動)
    '
    Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click
        Dim intWK As Integer
        Dim intWK1 As Integer
        ' Guarded here because F2 also reaches this handler from the form's KeyDown.
        If btnF2.Visible = False Then Exit Sub        '押下ボタン表示
        If mintMaxNo < 1 Then Exit Sub
        ' An insert would exceed the mcintMaxNo lines the arrays hold.
        If mintMaxNo >= mcintMaxNo Then
            '明細行オーバー　
            MsgBox(mcintMaxNo & "行以上の入力は出来ません。", , "行挿入確認")
            mctlDate(mintRow).Focus()

            Exit Sub
        End If

        intWK1 = mintRow
        mintMaxNo = mintMaxNo + 1
        For intWK = mintMaxNo To mintNo + 1 Step -1  'データの格納
            mstrDate(intWK) = mstrDate(intWK - 1)     '入金日付
            mintTokui(intWK) = mintTokui(intWK - 1)
            mstrTokui(intWK) = mstrTokui(intWK - 1)
            mstrTokuiNa(intWK) = mstrTokuiNa(intWK - 1)
            msrtKubun(intWK) = msrtKubun(intWK - 1)
            mstrTeki(intWK) = mstrTeki(intWK - 1)
            mdblKin(intWK) = mdblKin(intWK - 1)     '金額データセット
        Next

        ' The current line becomes empty except for its date, which still holds the value that was
        ' copied down.
        mstrTokui(mintNo) = ""
        mintTokui(mintNo) = 0
        mstrTokuiNa(mintNo) = ""
        msrtKubun(mintNo) = 0
        mstrTeki(mintNo) = ""
        mdblKin(mintNo) = 0
        mSetTextData()

        ' Focus returns to the same screen row, which now holds the inserted line.
        mctlDate(intWK1).Focus()    '入金日付フォーカス設定
    End Sub

    '
    ' 名称：伝票削除：F3クリックイベント
    ' 説明：入力編集中の伝票を削除、取消します。
    '
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        If btnF3.Visible = False Then Exit Sub
        If MsgBox("入力編集中の伝票を削除または、取消します。", MsgBoxStyle.OkCancel, "伝票削除") = MsgBoxResult.Ok Then
            ' Zeroing every customer code makes mSaveDenpyoData skip all lines, so when F1 is in
            ' save mode btnF1_Click clears the slip without writing anything.
            Array.Clear(mintTokui, 0, mintTokui.Length)

            btnF1_Click(sender, e)

        Else
            mctlDate(mintRow).Focus()    '入金日付フォーカス設定
        End If
    End Sub

    '
    ' 名称：行削除：F4クリックイベント
    ' 説明：現在行より1行削除(他行上へ移動)
    '
    Private Sub btnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF4.Click
        Dim intWK As Integer
        Dim intWK1 As Integer   '仮フォーカス位置退避

        If btnF4.Visible = False Then Exit Sub        '押下ボタン表示
        intWK1 = mintRow : intWK = mintNo
        ' The last line in use cannot be deleted: this exits when the current line is mintMaxNo or
        ' beyond.
        If mintMaxNo <= intWK Then Exit Sub

        If mintMaxNo = 1 Then  '１行の場合は前画面へ
            btnF3_Click(sender, e)  '伝票削除クリックイベント発生
            Exit Sub
        End If

        If MsgBox("No. " & mintNo & " 行を削除します。", MsgBoxStyle.OkCancel, "明細削除") = MsgBoxResult.Ok Then
            For intWK = mintNo To mintMaxNo - 1     'データの格納
                mstrDate(intWK) = mstrDate(intWK + 1)
                mstrTokui(intWK) = mstrTokui(intWK + 1)
                mstrTokuiNa(intWK) = mstrTokuiNa(intWK + 1)
                mintTokui(intWK) = mintTokui(intWK + 1)
                msrtKubun(intWK) = msrtKubun(intWK + 1)
                mstrTeki(intWK) = mstrTeki(intWK + 1)
                mdblKin(intWK) = mdblKin(intWK + 1)
            Next

            ' Emptying the vacated slot keeps unused slots at zero for mKingakuKei.
            mstrDate(mintMaxNo) = ""
            mstrTokui(mintMaxNo) = ""
            mstrTokuiNa(mintMaxNo) = ""
            mintTokui(mintMaxNo) = 0
            msrtKubun(mintMaxNo) = 0
            mstrTeki(mintMaxNo) = ""
            mdblKin(mintMaxNo) = 0

            mintMaxNo = mintMaxNo - 1

            mSetTextData()  'データ表示処理
            ' Focus goes to the customer box of the same screen row.
            mctlTokui(intWK1).Focus()
        Else
            mctlDate(mintRow).Focus()    '入金日付フォーカス設定
        End If
    End Sub

    '
    ' 名称：参照：F5クリックイベント
    ' 説明：キーボードからのコード入力をやめ、ヘルプ画面を参照し、
    ' 　　　ヘルプ画面を起動し、選択したコードを取得します。
    '
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        If btnF5.Visible = False Then Exit Sub     'ヘルプ画面ボタン表示

        ' mintHelpScn, set by the focused field's GotFocus, picks the lookup dialog; refocusing
        ' the field afterwards lets its GotFocus apply any code left in gstrCode.
        Select Case mintHelpScn
            Case 10
                frmUTokui_h.ShowDialog()        'ヘルプ表示(得意先)
                mctlTokui(mintRow).Focus()       'フォーカス移動
            Case 11
                frmNyukin_h.ShowDialog()        'ヘルプ表示(入金区分)
                mctlKubun(mintRow).Focus()       'フォーカス移動
        End Select

    End Sub

    '
    '名称: 入金修正:F8
    '機能:クリックイベント 入金修正画面を表示
    '
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        If btnF8.Visible = False Then Exit Sub
        ' The form is closed and disposed first; BeginInvoke queues showing frmDenp02a modally on
        ' frmMenu01's message loop, so it opens after this handler returns.
        Me.Close()
        Me.Dispose()
        frmMenu01.BeginInvoke(New MethodInvoker(Sub() frmDenp02a.ShowDialog()))
    End Sub

    '
    ' 名称： F5ｸﾘｱ処理
    ' 説明：ヘルプ画面起動時に行クリア
    '
    Private Sub mscnRowCls()
        ' Does nothing while a lookup is pending (10 or 11), so moving to the F5 button does not
        ' clear the line. Otherwise it clears the current line's customer, category and amount,
        ' blanks their boxes and recomputes the total.
        If mintHelpScn = 0 Then
            ' The customer box is left showing 0 rather than blank.
            mctlTokui(mintRow).Text = 0
            mstrTokui(mintNo) = ""
            mintTokui(mintNo) = 0
            mctlTokui_lbl(mintRow).Text = ""
            mctlKubun(mintRow).Text = ""
            msrtKubun(mintNo) = 0
            mctlTeki(mintRow).Text = ""
            mdblKin(mintNo) = 0
            mKingakuKei()
        End If
    End Sub

End Class
