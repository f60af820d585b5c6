' Runs a sales slip entry screen: a header of slip number, date, sales party and billing party,
' then up to 30 detail lines of product code, description, quantity, unit price and amount, shown
' ten rows per page. Each text box's GotFocus handler snapshots its text, and its KeyDown handler
' commits the value on Enter; moving focus away without Enter writes the snapshot back. mintNo
' (detail line, 1 to 30) and mintRow (screen row, 0 to 9) locate the cursor and index the parallel
' line arrays. mTaxKingaku re-totals and taxes those arrays after each change. Slips live in
' random-access record files: mblnDenpyoData loads one, and mSaveDenpyoData stores it when F1 is
' pressed while the header is locked.
Imports Microsoft.Office.Interop

Public Class frmDenp01
    ''' <summary>
    ''' Control that last took focus. mstrChangeInput holds its text at that moment, and
    ''' mblnChangeInput tells whether Enter committed it; the next GotFocus writes the old text back
    ''' when it was not committed.
    ''' </summary>
    Private mctlControl As Control                  'その時のコントロール
    Private mctlLabel(9) As Label                   'No Label
    Private mctlInput(3) As TextBox                 '外部入力コントロール
    Private mctlScode(9) As TextBox                 '商品コード
    Private mctlHinmei(9) As TextBox                '品名・摘要
    Private mctlSuryo(9) As TextBox                 '数量
    Private mctlTanka(9) As TextBox                 '単価
    Private mctlKin(9) As TextBox                   '金額
    ''' <summary>
    ''' Raw characters typed into the current numeric field, kept apart from the comma-formatted
    ''' display. mTextRev empties it on each focus, so the first key typed replaces a shown value
    ''' rather than extending it.
    ''' </summary>
    Private mstrSuji As String                      '入力数字
    Private mintNo As Integer                       '現在のNo
    Private mintRow As Integer                      '現在のrow
    ''' <summary>
    ''' Count of detail lines in use. Rows past it are disabled, and 0 means no line at all, which
    ''' blanks every row and the page label.
    ''' </summary>
    Private mintMaxNo As Integer                    '最終No
    Private mstrChangeInput As String               '更新前データ
    Private mblnChangeInput As Boolean              '内容変更
    ''' <summary>
    ''' Selects which lookup btnF5 opens and where a code handed back in gstrCode goes: 1 slip
    ''' number, 2 sales party, 3 billing party, 10 product code, 0 none.
    ''' </summary>
    Private mintHelpScn As Integer                  'ヘルプ画面
    '---------------------------------------------- データ
    Private mcintMaxNo As Integer = 30              '(主な明細行数画面側に連動)
    ''' <summary>
    ''' Line arrays run 0 to mcintMaxNo but are used from index 1, so index i is detail line i. All
    ''' of them except mintDenRec shift together when a line is inserted or deleted.
    ''' </summary>
    Private mstrCode(mcintMaxNo) As String          '商品コード
    ''' <summary>
    ''' Product record number found by gintSyohin or read from a stored line. 0 marks a line with no
    ''' product, which mblnDenpyoData loads with an empty code.
    ''' </summary>
    Private mintSyoRec(mcintMaxNo) As Integer       '商品レコード
    Private mstrTeki(mcintMaxNo) As String          '摘要
    Private msngSuryo(mcintMaxNo) As Single         '数量
    Private mdblTanka(mcintMaxNo) As Double         '単価
    Private mdblKin(mcintMaxNo) As Double           '金額
    ''' <summary>
    ''' Record number in the detail file that line i was loaded from or last written to, 0 when
    ''' none. mSaveDenpyoData reuses these slots by line position, which is why insert and delete do
    ''' not shift them with the line contents.
    ''' </summary>
    Private mintDenRec(mcintMaxNo) As Integer       'レコードナンバー
    '************************************************************************************
    'プロシージャ名 : Form Load
    '
    'コントロール配列 と フォーム全体のセット
    '************************************************************************************
    Private Sub frmDenp01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim strWorkDate As String

        For i = 0 To 3                      '各入力コントロール配列
            Me.mctlInput(i) = New TextBox
        Next i

        For i = 0 To 9                      '各明細行コントロール配列
            Me.mctlLabel(i) = New Label
            Me.mctlScode(i) = New TextBox
            Me.mctlHinmei(i) = New TextBox
            Me.mctlSuryo(i) = New TextBox
            Me.mctlTanka(i) = New TextBox
            Me.mctlKin(i) = New TextBox
        Next i

        mctlInput(0) = txtInput0            '入力項目へセット
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2
        mctlInput(3) = txtInput3

        ' The row labels carry the detail line numbers, and mResetGotFocus reads mintNo back from
        ' them, so they must be rewritten whenever the page changes, as mSetTextData does.
        mctlLabel(0) = lblNo0               'Nolabe
        mctlLabel(1) = lblNo1
        mctlLabel(2) = lblNo2
        mctlLabel(3) = lblNo3
        mctlLabel(4) = lblNo4
        mctlLabel(5) = lblNo5
        mctlLabel(6) = lblNo6
        mctlLabel(7) = lblNo7
        mctlLabel(8) = lblNo8
        mctlLabel(9) = lblNo9

        mctlScode(0) = txtScode0            '商品コードへセット
        mctlScode(1) = txtScode1
        mctlScode(2) = txtScode2
        mctlScode(3) = txtScode3
        mctlScode(4) = txtScode4
        mctlScode(5) = txtScode5
        mctlScode(6) = txtScode6
        mctlScode(7) = txtScode7
        mctlScode(8) = txtScode8
        mctlScode(9) = txtScode9

        mctlHinmei(0) = txtHinmei0          '品名へセット
        mctlHinmei(1) = txtHinmei1
        mctlHinmei(2) = txtHinmei2
        mctlHinmei(3) = txtHinmei3
        mctlHinmei(4) = txtHinmei4
        mctlHinmei(5) = txtHinmei5
        mctlHinmei(6) = txtHinmei6
        mctlHinmei(7) = txtHinmei7
        mctlHinmei(8) = txtHinmei8
        mctlHinmei(9) = txtHinmei9

        mctlSuryo(0) = txtSuryo0            '数量へセット
        mctlSuryo(1) = txtSuryo1
        mctlSuryo(2) = txtSuryo2
        mctlSuryo(3) = txtSuryo3
        mctlSuryo(4) = txtSuryo4
        mctlSuryo(5) = txtSuryo5
        mctlSuryo(6) = txtSuryo6
        mctlSuryo(7) = txtSuryo7
        mctlSuryo(8) = txtSuryo8
        mctlSuryo(9) = txtSuryo9

        mctlTanka(0) = txtTanka0            '単価へセット
        mctlTanka(1) = txtTanka1
        mctlTanka(2) = txtTanka2
        mctlTanka(3) = txtTanka3
        mctlTanka(4) = txtTanka4
        mctlTanka(5) = txtTanka5
        mctlTanka(6) = txtTanka6
        mctlTanka(7) = txtTanka7
        mctlTanka(8) = txtTanka8
        mctlTanka(9) = txtTanka9

        mctlKin(0) = txtKin0                '金額へセット
        mctlKin(1) = txtKin1
        mctlKin(2) = txtKin2
        mctlKin(3) = txtKin3
        mctlKin(4) = txtKin4
        mctlKin(5) = txtKin5
        mctlKin(6) = txtKin6
        mctlKin(7) = txtKin7
        mctlKin(8) = txtKin8
        mctlKin(9) = txtKin9

        ' All four header boxes share one pair of handlers, and all rows share one set per column.
        ' Each handler tells its control apart by name (txtTanka4 gives row 4), so every name must
        ' end in a single row digit.
        For i = 0 To 3
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
        Next

        For i = 0 To 9
            AddHandler mctlScode(i).GotFocus, AddressOf mctlScode_GotFocus
            AddHandler mctlScode(i).KeyDown, AddressOf mctlScode_KeyDown
            AddHandler mctlScode(i).LostFocus, AddressOf mctlScode_LostFocus

            AddHandler mctlHinmei(i).GotFocus, AddressOf mctlHinmei_GotFocus
            AddHandler mctlHinmei(i).KeyDown, AddressOf mctlHinmei_KeyDown
            AddHandler mctlHinmei(i).LostFocus, AddressOf mctlHinmei_LostFocus

            AddHandler mctlSuryo(i).GotFocus, AddressOf mctlSuryo_GotFocus
            AddHandler mctlSuryo(i).KeyDown, AddressOf mctlSuryo_KeyDown
            ' Only quantity, price and amount take mctlSuji_KeyPress, which rebuilds their text
            ' itself. Code and description accept free typing and get LostFocus checks instead.
            AddHandler mctlSuryo(i).KeyPress, AddressOf mctlSuji_KeyPress

            AddHandler mctlTanka(i).GotFocus, AddressOf mctlTanka_GotFocus
            AddHandler mctlTanka(i).KeyDown, AddressOf mctlTanka_KeyDown
            AddHandler mctlTanka(i).KeyPress, AddressOf mctlSuji_KeyPress

            AddHandler mctlKin(i).GotFocus, AddressOf mctlKin_GotFocus
            AddHandler mctlKin(i).KeyDown, AddressOf mctlKin_KeyDown
            AddHandler mctlKin(i).KeyPress, AddressOf mctlSuji_KeyPress
        Next

        ' An empty gstrCode tells the GotFocus handlers that no lookup result is waiting.
        gstrCode = ""
        mintMaxNo = 0

        ' Today as a yyyyMMdd number is passed through gstrDate6 so the date box starts in the
        ' same form that date entry produces.
        strWorkDate = Format(System.DateTime.Today, "yyyyMMdd")     'システム日付
        txtInput1.Text = gstrDate6(CInt(strWorkDate))

        rdoAdd.Checked = True
        ' Marked as committed so the first focus change writes no saved text back.
        mblnChangeInput = True
        ' With mintMaxNo at 0, this blanks and disables all ten rows and clears the page label.
        mSetTextData()                      '画面初期データセット
        txtInput1.Focus()                   '入力１へフォーカスセット
    End Sub
    '************************************************************************************
    'プロシージャ名 : Close
    '
    '************************************************************************************
    Private Sub frmDenp01_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    '************************************************************************************
    'プロシージャ名 : MY INPUT GotFocus
    '
    'ヘルプメッセージ セット
    'Me.ActiveControl.nameで現在のコントロール名を取得
    '************************************************************************************
    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intSeq As Integer

        ' The last character of the focused name gives the header field 0 to 3, which is used
        ' below to enforce filling the fields in order.
        intSeq = Val(Microsoft.VisualBasic.Right(Me.ActiveControl.Name, 1))
        ' An edit in the previous text box that Enter did not commit is undone here, before the
        ' new snapshot is taken.
        If mblnChangeInput = False And TypeOf mctlControl Is TextBox Then
            mctlControl.Text = mstrChangeInput
        End If
        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False

        ' A lookup screen left a code. It is placed in the field the lookup was opened for and
        ' Enter is sent, so mctlInput_KeyDown validates it exactly like a typed code. DoEvents
        ' runs pending messages before the key is sent.
        If gstrCode <> "" And mintHelpScn > 0 Then          'ヘルプイベントからのコール
            If mintHelpScn = 1 Then txtInput0.Text = gstrCode                               '伝票番号
            If mintHelpScn = 2 Then txtInput2.Text = gstrCode                               '売上先
            If mintHelpScn = 3 Then txtInput3.Text = gstrCode                               '請求先
            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0
            My.Application.DoEvents()
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If

        '-- チェックセクション
        If intSeq > 1 Then
            ' Fields 2 and 3 need a slip number, and field 3 also needs a sales party. Clicking
            ' the billing box on a fresh form therefore sends focus back to the slip number (or to
            ' the date once the slip number is locked) with a message.
            If Val(txtInput0.Text) = 0 Then                                     '伝票番号
                If txtInput0.Enabled = True Then
                    txtInput0.Focus()
                Else
                    txtInput1.Focus()
                End If
                MsgBox("伝票番号が入力されていません。", , "再入力")
                Exit Sub
            End If
        End If

        If intSeq > 2 Then
            If gudtUriDen.intTokui = 0 Then                                     '売上先
                txtInput2.Focus()
                MsgBox("売上先が入力されていません。", , "再入力")
                Exit Sub
            End If
        End If

        ' Focusing the slip number box selects Edit mode; mctlInput_KeyDown switches back to Add
        ' when the number typed is out of range.
        If DirectCast(sender, TextBox).Name = "txtInput0" Then              '伝票番号
            rdoEdit.Checked = True
            lblHelpMsg.Text = "伝票番号を入力して下さい。"
            btnF1.Text = "終了(F1)"
            btnF5.Visible = True
            mintHelpScn = 1
        End If

        If DirectCast(sender, TextBox).Name = "txtInput1" Then              '日付
            lblHelpMsg.Text = "日付を入力して下さい。"
            btnF5.Visible = True
            mintHelpScn = 1
            ' Slip number 0 means nothing is chosen yet, so both modes stay selectable. A locked
            ' slip number means the header is in progress, so the F1 caption turns to saving and
            ' no lookup is offered; btnF1_Click makes the same choice from txtInput0.Enabled.
            If Val(txtInput0.Text) = 0 Then
                btnF1.Text = "終了(F1)"
                rdoAdd.Enabled = True
                rdoEdit.Enabled = True
            Else
                If txtInput0.Enabled = True Then
                    btnF1.Text = "終了(F1)"
                Else
                    btnF1.Text = "登録(F1)"
                    btnF5.Visible = False
                    mintHelpScn = 0
                End If
            End If
        End If

        If DirectCast(sender, TextBox).Name = "txtInput2" Then              '売上先
            lblHelpMsg.Text = "売上先を入力して下さい。"
            btnF1.Text = "登録(F1)"
            btnF5.Visible = True
            mintHelpScn = 2
        End If

        If DirectCast(sender, TextBox).Name = "txtInput3" Then              '請求先
            lblHelpMsg.Text = "請求先を入力して下さい。"
            btnF1.Text = "登録(F1)"
            btnF5.Visible = True
            mintHelpScn = 3
        End If
        ' F2 to F4 act on detail lines, so they are hidden while a header field has focus.
        ' frmDenp01_KeyDown and the button handlers check Visible before acting.
        btnF2.Visible = False
        btnF3.Visible = False
        btnF4.Visible = False
        mTextRev()          '文字列反転

    End Sub
    '************************************************************************************
    'プロシージャ名 : MY INPUT KeyDown
    '
    'Enterキーは、downキーに reboot.to. scode0
    '************************************************************************************
    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim strObjectName As String                                         'オブジェクト名保存用

        strObjectName = DirectCast(sender, TextBox).Name                    'オブジェクト名の取得
        ' Enter commits the field, so the next GotFocus keeps the text, and then acts on it
        ' according to which field it is.
        If e.KeyCode = Keys.Return Then
            mblnChangeInput = True
            Select Case Me.ActiveControl.Name
                Case "txtInput0"             '伝票番号
                    Dim intDenno As Integer
                    ' Slip headers are stored one per record, with the record number equal to the
                    ' slip number, so the record count is also the highest slip number.
                    FileOpen(1, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
                    intDenno = CInt(Val(txtInput0.Text))
                    ' An out-of-range number turns into the next new slip. With 12 headers on
                    ' file, typing 0 or 15 shows 13 in Add mode, while typing 7 reads header 7 and
                    ' switches to Edit.
                    If intDenno < 1 Or intDenno > LOF(1) / Len(gudtDenkei) Then
                        txtInput0.Text = LOF(1) / Len(gudtDenkei) + 1
                        rdoAdd.Checked = True
                    Else
                        FileGet(1, gudtDenkei, intDenno)
                        txtInput0.Text = CStr(intDenno)
                        rdoEdit.Checked = True
                    End If
                    ' FileClose with no argument closes every file opened with FileOpen.
                    FileClose()
                    If rdoAdd.Checked = True Then           '新規
                        mctlInput(1).Focus()                '日付へ
                    Else                                    '編集
                        ' In Edit mode the slip's lines must load before the header is locked. A
                        ' number with no live stored lines keeps focus on the slip number.
                        If mblnDenpyoData() = True Then
                            mSetTextData()
                            txtInput0.Enabled = False
                            rdoAdd.Enabled = False
                            rdoEdit.Enabled = False
                            txtScode0.Focus()
                        Else
                            txtInput0.Focus()
                            Exit Sub
                        End If
                    End If

                Case "txtInput1"             '日付
                    Dim strDate6 As String
                    strDate6 = Trim(txtInput1.Text)
                    ' gintDate6 returns 0 for text it cannot read as a date, which leaves the
                    ' caret in the field; otherwise the date is written back in normalized form.
                    If gintDate6(strDate6) = 0 Then Exit Sub
                    txtInput1.Text = gstrDate6(gintDate6(strDate6))
                    ' In Add mode the slip number is taken again from the current record count
                    ' here, so a number shown earlier is refreshed if headers were added since.
                    If rdoAdd.Checked = True Then    '新規の場合は、伝票の新規作成
                        FileOpen(1, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
                        txtInput0.Text = CStr(LOF(1) / Len(gudtDenkei) + 1)
                        FileClose()
                    End If
                    ' From here on the header is locked: slip number and mode can no longer
                    ' change, and frmDenp01_FormClosing refuses to close until F1 saves the slip
                    ' or F3 deletes it.
                    txtInput0.Enabled = False
                    rdoAdd.Enabled = False
                    rdoEdit.Enabled = False
                    mctlInput(2).Focus()                'item0へ

                Case "txtInput2"             '売上先
                    Dim intWork As Integer
                    ' gintTokui turns the typed code into a record number, 0 when unknown. The
                    ' name and tax class used next are taken from gudtUTokui.
                    intWork = gintTokui(Trim(txtInput2.Text))   'ドリルインコード
                    If intWork = 0 Then Exit Sub                'データーなし
                    lblTokui.Text = Trim(gudtUTokui.strNa)      '売上先クリア
                    gudtUriDen.intTokui = intWork

                    ' With no billing party yet, the sales party doubles as the billing party: its
                    ' code is copied into the billing box and its tax class drives the tax label.
                    ' Enter on the billing box is still needed to reach the lines.
                    If Trim(txtInput3.Text) = "" Then           '請求先未入力
                        lblSeikyu.Text = Trim(gudtUTokui.strNa)         '請求先セット
                        gudtUTokuiTmp.strName = Trim(gudtUTokui.strName)
                        gudtUriDen.intSeikyu = gudtUriDen.intTokui
                        gudtUTokuiTmp.intTax = gudtUTokui.intTax
                        mscnTax()                                       '税区分
                        mctlInput(3).Text = mctlInput(2).Text
                        mctlInput(3).Focus()                'item0へ
                    Else
                        '-- 明細行デフォルト処理
                        mintNo = 1
                        If mintMaxNo = 0 Then mintMaxNo = 1
                        mSetTextData()  'StartNo セット
                        mctlScode(0).Focus()                'scode0へ，
                    End If

                Case "txtInput3"             '請求先
                    '請求先のコード取得
                    FileOpen(15, gDbUTokui, OpenMode.Random, , , Len(gudtUTokuiTmp))
                    ' The billing code is found by reading the party file from record 1 until a
                    ' code matches; the matching record number becomes gudtUriDen.intSeikyu.
                    Dim intCodeWork As Integer
                    Dim intBreak As Integer
                    intCodeWork = 0
                    intBreak = 0

                    While intBreak < LOF(15) / Len(gudtUTokui)
                        intBreak += 1
                        gTokuiTmpStrClear()
                        FileGet(15, gudtUTokuiTmp, intBreak)
                        If Trim(txtInput3.Text) = Trim(gudtUTokuiTmp.strCode) Then
                            intCodeWork = intBreak : Exit While
                        End If
                    End While

                    ' An unknown code keeps the billing party read before, with its tax class.
                    If intCodeWork = 0 And gudtUriDen.intSeikyu > 0 Then FileGet(15, gudtUTokuiTmp, gudtUriDen.intSeikyu)
                    FileClose(15)
                    If intCodeWork = 0 Then Exit Sub                'データーなし

                    ' gudtUTokuiTmp now holds the billing party, whose tax class mTaxKingaku and
                    ' mscnTax apply to the whole slip.
                    lblSeikyu.Text = Trim(gudtUTokuiTmp.strNa)      '請求先  セット
                    gudtUriDen.intSeikyu = intCodeWork              'レコードNo

                    '-- 明細行デフォルト処理
                    mintNo = 1
                    If mintMaxNo = 0 Then mintMaxNo = 1
                    mTaxKingaku()
                    mscnTax()
                    mSetTextData()  'StartNo セット
                    mctlScode(0).Focus()                'scode0へ，
            End Select
        End If


        ' Up steps back one field by Shift+Tab only from the sales and billing boxes; on the slip
        ' number and date it does nothing.
        If e.KeyCode = Keys.Up Then
            If strObjectName = "txtInput0" Then Exit Sub
            If strObjectName = "txtInput1" Then
                If txtInput0.Enabled = False Then Exit Sub
            Else
                SendKeys.Send("+{tab}")
            End If
        End If

        ' Down wraps from billing to the date and tabs forward from the slip number and sales
        ' boxes; on the date field it does nothing.
        If e.KeyCode = Keys.Down Then
            If Me.ActiveControl.Name = "txtInput3" Then
                txtInput1.Focus()
            Else
                If strObjectName = "txtInput1" Then
                    If txtInput0.Enabled = False Then Exit Sub
                Else
                    My.Application.DoEvents()
                    SendKeys.Send("{tab}")
                End If
            End If
        End If

        If e.KeyCode = Keys.Escape Then Me.ActiveControl.Text = ""
    End Sub
    '************************************************************************************
    'プロシージャ名 : Scode GotFocus
    '
    '************************************************************************************
    Private Sub mctlScode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Besides the revert and snapshot, this sets mintRow from the row digit and mintNo from
        ' that row's label.
        mResetGotFocus(sender, e)

        ' A code handed back by the product lookup is put in the row and Enter is sent, so
        ' mctlScode_KeyDown fetches the product as if the code had been typed.
        If gstrCode <> "" Then           'ヘルプイベントからのコール
            mctlScode(mintRow).Text = gstrCode
            gstrCode = ""
            gintRecode = 0                                      '終了サイン

            My.Application.DoEvents()
            SendKeys.Send("{ENTER}")                            '明細登録へ

        Else                                'ヘルプメッセージ設定
            lblHelpMsg.Text = "商品コードを入力して下さい。"
            btnF1.Text = "登録(F1)"
            btnF2.Visible = True
            btnF3.Visible = True
            btnF4.Visible = True
            btnF5.Visible = True
            ' Help screen 10 makes F5 open the product lookup.
            mintHelpScn = 10
            mTextRev()
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : mctlScode KeyDown
    '
    'Enterで、Hinmei
    'add 1804.16  矢印を添え字付き
    '************************************************************************************
    Private Sub mctlScode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim strObjectName As String
        Dim intRow As Integer

        strObjectName = DirectCast(sender, TextBox).Name              'オブジェクト名の取得
        ' Row index comes from the name's last digit. Up and Down move within the column and call
        ' mChangePage at row 0 or row 9 to go a page back or forward.
        intRow = Val(Microsoft.VisualBasic.Right(strObjectName, 1))

        If e.KeyCode = Keys.Up Then
            If DirectCast(sender, TextBox).Name = "txtScode0" Then
                mChangePage(-10)        'ひとつ以前のページへ
            Else
                mctlScode(intRow - 1).Focus()     '上へ
            End If
        End If

        If e.KeyCode = Keys.Down Then
            If Me.ActiveControl.Name = "txtScode9" Then
                mChangePage(10)         'ひとつ先のページへ
            Else
                mctlScode(intRow + 1).Focus()         '下へのカーソル移動＃１
            End If
        End If

        If e.KeyCode = Keys.Left Then
            ' Left leaves the field only when the caret is at the start with nothing selected, so
            ' editing inside the text still works. Right likewise leaves only from the end.
            If mctlScode(intRow).SelectionStart = 0 And mctlScode(intRow).SelectionLength = 0 Then
                SendKeys.Send("+{tab}")
            End If
        End If

        If e.KeyCode = Keys.Right Then
            If mctlScode(intRow).SelectionStart = Len(mctlScode(intRow).Text) Then
                mctlHinmei(intRow).Focus()          '右へのカーソル移動＃１
            End If
        End If

        If e.KeyCode = Keys.Escape Then Me.ActiveControl.Text = ""

        ' Only a code changed since focus is looked up, so Enter on an untouched code keeps a
        ' hand-edited description and price. The product's record number goes to mintSyoRec, and
        ' its code, name and selling price fill the line; this step does not call mTaxKingaku.
        If e.KeyCode = Keys.Return Then
            '変更されていたら，
            If mctlControl.Text <> mstrChangeInput Then
                mintSyoRec(mintNo) = gintSyohin(Me.ActiveControl.Text)               '入力された商品コードの商品テーブルレコードNoを返す

                Me.ActiveControl.Text = Trim(gudtSyohin.strCode)                    '商品コードをセット

                mstrCode(mintNo) = Trim(gudtSyohin.strCode)                          '商品コードをセット
                mstrTeki(mintNo) = Trim(gudtSyohin.strNa)                            '摘要をセット
                mctlHinmei(mintRow).Text = Trim(gudtSyohin.strNa)                    '摘要をコントロールへセット
                mdblTanka(mintNo) = gudtSyohin.dblUtanka                             '単価
                mctlTanka(mintRow).Text = Format(gudtSyohin.dblUtanka, "###,##0.0")  '単価をコントロールへセット
            End If

            mblnChangeInput = True
            mctlHinmei(intRow).Focus()          'Hinmeiへ
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : Hinmei GotFocus
    '
    '************************************************************************************
    Private Sub mctlHinmei_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        mResetGotFocus(sender, e)

        ' The help text tells the user that a description ending in * is taxed at 8%, which is the
        ' rule mTaxKingaku applies.
        lblHelpMsg.Text = "品名・摘要を入力して下さい。(消費税8％は最後に*を入力）"
        btnF5.Visible = False

        ' The caret moves to the end so that typing appends and Right moves on at once.
        mctlHinmei(mintRow).SelectionStart = Len(mctlHinmei(mintRow).Text)  'カーソルを行うの末尾へ
    End Sub
    '************************************************************************************
    'プロシージャ名 : mctlHinmei KeyDown
    '
    'Enterで、数量へ
    ' add 1804.16  矢印を添え字付に
    '************************************************************************************
    Private Sub mctlHinmei_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim strObjectName As String
        Dim intRow As Integer

        strObjectName = DirectCast(sender, TextBox).Name    'オブジェクト名の取得
        intRow = Val(Microsoft.VisualBasic.Right(strObjectName, 1))

        If e.KeyCode = Keys.Up Then
            If DirectCast(sender, TextBox).Name = "txtHinmei0" Then
                mChangePage(-10)        'ひとつ以前のページへ
            Else
                mctlHinmei(intRow - 1).Focus()    '上へ
            End If
        End If
        If e.KeyCode = Keys.Down Then
            If Me.ActiveControl.Name = "txtHinmei9" Then
                mChangePage(10)         'ひとつ先のページへ
            Else
                mctlHinmei(intRow + 1).Focus()    '次レコードの摘要へ
            End If
        End If
        If e.KeyCode = Keys.Left Then
            If mctlHinmei(intRow).SelectionStart = 0 And mctlHinmei(intRow).SelectionLength = 0 Then
                mctlScode(intRow).Focus()   '左へのカーソル移動＃１
            End If
        End If

        If e.KeyCode = Keys.Right Then
            If mctlHinmei(intRow).SelectionStart = Len(mctlHinmei(intRow).Text) Then
                mctlSuryo(intRow).Focus()            '右へのカーソル移動＃１
            End If
        End If

        If e.KeyCode = Keys.Escape Then Me.ActiveControl.Text = ""

        ' The trimmed description is the line's key field. While mstrTeki is empty, the quantity,
        ' price and amount boxes send focus back, LostFocus zeroes the line, mTaxKingaku zeroes
        ' it, and mSaveDenpyoData does not write it.
        If e.KeyCode = Keys.Return Then
            mstrTeki(mintNo) = Trim(Me.ActiveControl.Text)          '摘要をセット
            mblnChangeInput = True
            mctlSuryo(intRow).Focus()                               '数量へ
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : mctlScode LostFocus
    '
    '摘要空白処理
    '************************************************************************************
    Private Sub mctlScode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Leaving the code box while the line has no committed description zeroes its quantity and
        ' price and recomputes the totals, so a line whose description was entered as empty stops
        ' counting.
        If mstrTeki(mintNo) = "" Then                                           '摘要
            msngSuryo(mintNo) = 0 : mctlSuryo(mintRow).Text = 0                 '数量セット
            mdblTanka(mintNo) = 0 : mctlTanka(mintRow).Text = 0                 '単価セット
            mTaxKingaku()                                                       '金額セット
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : mctlHinmei LostFocus
    '
    '摘要空白処理
    '************************************************************************************
    Private Sub mctlHinmei_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same zeroing as in mctlScode_LostFocus, applied when leaving the description box.
        If mstrTeki(mintNo) = "" Then           '摘要
            msngSuryo(mintNo) = 0 : mctlSuryo(mintRow).Text = 0   '数量セット
            mdblTanka(mintNo) = 0 : mctlTanka(mintRow).Text = 0   '単価セット
            mTaxKingaku()                                         '金額セット
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : Suryo GotFocus
    '
    '************************************************************************************
    Private Sub mctlSuryo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        mResetGotFocus(sender, e)

        ' Quantity cannot be entered before a description, so focus is sent back to the code box
        ' of the same row; the price and amount boxes follow the same rule.
        If mstrTeki(mintNo) = "" Then
            mctlScode(mintRow).Focus()
            MsgBox("品名・摘要が入力されていません。", , "入力確認")
        Else
            lblHelpMsg.Text = "数量を入力して下さい。"
            btnF5.Visible = False
            mTextRev()
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : mctlSuryo KeyDown
    '
    'Enterで、tanka かつ、データチェンジの時は、金額計算 数量がマイナスの時はマイナスで
    ' add  1804.16
    '************************************************************************************
    Private Sub mctlSuryo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim strObjectName As String           'オブジェクト名保存用
        Dim intRow As Integer

        strObjectName = DirectCast(sender, TextBox).Name     ''オブジェクト名の取得
        intRow = Val(Microsoft.VisualBasic.Right(strObjectName, 1))

        If e.KeyCode = Keys.Up Then
            If DirectCast(sender, TextBox).Name = "txtSuryo0" Then
                mChangePage(-10)        'ひとつ以前のページへ
            Else
                mctlSuryo(intRow - 1).Focus()         '上へのカーソル移動
            End If
        End If

        If e.KeyCode = Keys.Down Then
            If Me.ActiveControl.Name = "txtSuryo9" Then
                mChangePage(10)         'ひとつ先のページへ
            Else
                mctlSuryo(intRow + 1).Focus()         '下へのカーソル移動
            End If
        End If

        If e.KeyCode = Keys.Left Then
            mctlHinmei(intRow).Focus()      '前のコントロール移動#
        End If

        If e.KeyCode = Keys.Right Then      '次のコントロール移動＃
            SendKeys.Send("{tab}")
        End If

        If e.KeyCode = Keys.Escape Then Me.ActiveControl.Text = ""

        If e.KeyCode = Keys.Return Then
            ' Only a value changed since focus is stored. Partial entries left by
            ' mctlSuji_KeyPress, such as a lone minus or point, are turned into 0 first, since
            ' CSng cannot convert them.
            If mctlControl.Text <> mstrChangeInput Then
                If Me.ActiveControl.Text = "" Then Me.ActiveControl.Text = "0"      ' 0がセット
                If Me.ActiveControl.Text = "." Then Me.ActiveControl.Text = "0"     ' 0.0がセット
                If Me.ActiveControl.Text = "-" Then Me.ActiveControl.Text = "0"     ' -0がセット
                If Me.ActiveControl.Text = "-." Then Me.ActiveControl.Text = "0"    ' -0がセット
                msngSuryo(mintNo) = CSng(Me.ActiveControl.Text)                     '金額を再計算
                mTaxKingaku()
            End If

            mblnChangeInput = True
            ' Tab moves on to the price box of the same row.
            SendKeys.Send("{tab}")              '次コントロールへ
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : Tanka GotFocus
    '
    '************************************************************************************
    Private Sub mctlTanka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        mResetGotFocus(sender, e)

        If mstrTeki(mintNo) = "" Then
            mctlScode(mintRow).Focus()
            MsgBox("品名・摘要が入力されていません。", , "入力確認")
        Else
            lblHelpMsg.Text = "単価を入力して下さい。"
            btnF5.Visible = False
            mTextRev()
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : mctlTanka KeyDown
    '
    'Enterで、
    ' add 1804.16
    '************************************************************************************
    Private Sub mctlTanka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim strObjectName As String           'オブジェクト名保存用
        Dim intRow As Integer

        strObjectName = DirectCast(sender, TextBox).Name     ' オブジェクト名の取得
        intRow = Val(Microsoft.VisualBasic.Right(strObjectName, 1))

        If e.KeyCode = Keys.Up Then
            If DirectCast(sender, TextBox).Name = "txtTanka0" Then
                mChangePage(-10)        'ひとつ以前のページへ
            Else
                mctlTanka(intRow - 1).Focus()         '上へのカーソル移動
            End If
        End If

        If e.KeyCode = Keys.Down Then
            If Me.ActiveControl.Name = "txtTanka9" Then
                mChangePage(10)         'ひとつ先のページへ
            Else
                mctlTanka(intRow + 1).Focus()         '下へのカーソル移動
            End If
        End If

        If e.KeyCode = Keys.Left Then
            SendKeys.Send("+{tab}")             '前のコントロール移動
        End If

        If e.KeyCode = Keys.Right Then
            SendKeys.Send("{tab}")             '次のコントロール移動
        End If

        If e.KeyCode = Keys.Escape Then Me.ActiveControl.Text = ""

        If e.KeyCode = Keys.Return Then
            If mctlControl.Text <> mstrChangeInput Then
                If Me.ActiveControl.Text = "" Then Me.ActiveControl.Text = "0"     ' 0がセット
                If Me.ActiveControl.Text = "." Then Me.ActiveControl.Text = "0"    ' 0.0がセット
                If Me.ActiveControl.Text = "-" Then Me.ActiveControl.Text = "0"    ' -0がセット
                If Me.ActiveControl.Text = "-." Then Me.ActiveControl.Text = "0"   ' -0がセット
                ' A new price is stored, and mTaxKingaku works out the amount as quantity times
                ' price.
                mdblTanka(mintNo) = CDbl(Me.ActiveControl.Text)                '単価から金額を再計算
                mTaxKingaku()
            End If

            mblnChangeInput = True
            ' Enter on the price ends the line: mAutoPageChk moves to the next line's code box,
            ' opening a new line when this one was the last.
            mAutoPageChk()      '自動改頁
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : Kin GotFocus
    '
    '1804.16
    '************************************************************************************
    Private Sub mctlKin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        mResetGotFocus(sender, e)

        ' Amount entry is refused for a line without a description, exactly as for quantity and
        ' price.
        If mstrTeki(mintNo) = "" Then
            mctlScode(mintRow).Focus()
            MsgBox("品名・摘要が入力されていません。", , "入力確認")
        Else
            lblHelpMsg.Text = "金額を入力して下さい。"
            btnF5.Visible = False
            mTextRev()
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : mctlKin KeyDown
    '
    'Enterで、データチェンジの時
    '数量がマイナスの時はマイナスで計算
    '************************************************************************************
    Private Sub mctlKin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim strObjectName As String      'オブジェクト名保存用
        Dim intRow As Integer

        strObjectName = DirectCast(sender, TextBox).Name
        intRow = Val(Microsoft.VisualBasic.Right(strObjectName, 1))

        If e.KeyCode = Keys.Up Then
            If DirectCast(sender, TextBox).Name = "txtKin0" Then
                mChangePage(-10)        'ひとつ以前のページへ
            Else
                mctlKin(intRow - 1).Focus()      '上へのカーソル移動
            End If
        End If

        If e.KeyCode = Keys.Down Then
            If Me.ActiveControl.Name = "txtKin9" Then
                mChangePage(10)         'ひとつ先のページへ
            Else
                mctlKin(intRow + 1).Focus()      '下へのカーソル移動
            End If
        End If

        If e.KeyCode = Keys.Left Then
            SendKeys.Send("+{tab}")
        End If

        If e.KeyCode = Keys.Right Then
            SendKeys.Send("{tab}")
        End If

        If e.KeyCode = Keys.Escape Then Me.ActiveControl.Text = ""

        If e.KeyCode = Keys.Return Then
            If mctlControl.Text <> mstrChangeInput Then
                If Me.ActiveControl.Text = "" Then Me.ActiveControl.Text = "0"      ' 0がセット
                If Me.ActiveControl.Text = "." Then Me.ActiveControl.Text = "0"     ' 0.0がセット
                If Me.ActiveControl.Text = "-" Then Me.ActiveControl.Text = "0"     ' -0がセット
                If Me.ActiveControl.Text = "-." Then Me.ActiveControl.Text = "0"    ' -0がセット

                ' The amount is not stored as typed. The price is worked back as amount over
                ' quantity, and mTaxKingaku recomputes the amount from it: quantity 3 and amount
                ' 1000 give price 333.33…, and 3 times that plus 0.009 truncates back to 1000 when
                ' srtHasu is 0. With quantity 0 the price becomes 0, so the amount does too.
                If msngSuryo(mintNo) = 0 Then
                    mdblTanka(mintNo) = 0
                Else
                    mdblTanka(mintNo) = CDbl(Me.ActiveControl.Text) / msngSuryo(mintNo)
                End If
                mTaxKingaku()
            End If

            mblnChangeInput = True
            mAutoPageChk()      '自動改頁
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : 数字入力ルーチン
    '
    'add 1804.16
    '************************************************************************************
    Private Sub mctlSuji_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim dblSuji As Double
        Dim bolNega As Boolean                  'マイナスサイン実行済みならTrue
        Dim intPoint As Integer                 '小数点がある場合の位置

        '-- 消去キー入力時      (BackSpace キーは ASCII コード 8 を返します。)
        If e.KeyChar = Chr(Keys.Escape) Or e.KeyChar = Chr(Keys.Back) Then
            ' Escape or Backspace empties both the field and mstrSuji instead of removing one
            ' character.
            Me.ActiveControl.Text = ""
            mstrSuji = ""               'ワーク初期化
            Exit Sub

        ElseIf e.KeyChar < "-" Or e.KeyChar > "9" Or e.KeyChar = "/" Then

            ' Only characters from "-" through "9" in code order, "/" aside, get past this point;
            ' all other keys are dropped.
            e.KeyChar = "" : Exit Sub

        End If

        bolNega = False                         'マイナス処理フラグの解除
        ' Minus toggles the sign. On an empty field it starts a negative number, and a second
        ' minus right after clears the field. After digits it negates what was typed: 12 then
        ' minus gives -12, and another minus gives 12.
        If e.KeyChar = "-" Then                 'マイナス入力
            If mstrSuji = "." Then mstrSuji = ""
            e.Handled = True : e.KeyChar = ""       '-コードをなかったことに
            If mstrSuji = "-" Then                  '-が入力されていたら
                Me.ActiveControl.Text = ""
                mstrSuji = ""   'ワーク初期化
                Exit Sub
            End If
            If Len(mstrSuji) = 0 Then               'それ以外は空白なら
                Me.ActiveControl.Text = "-"
                mstrSuji = "-"                      'ワーク
                DirectCast(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                Exit Sub
            Else
                ' Negating through Val and CStr drops a trailing point, e.g. 12. becomes -12.
                mstrSuji = Trim(CStr(-Val(mstrSuji)))       'すでに数字入力されていたらマイナスに
                bolNega = True
            End If
        End If

        ' A point is refused in amount boxes and taken only once elsewhere. On an empty or
        ' minus-only field it starts 0., and the display shows the formatted whole part followed
        ' by the point.
        If e.KeyChar = "." Then                             '小数点処理 金額コントロールでは無視
            If Microsoft.VisualBasic.Left(Me.ActiveControl.Name, 6) = "txtKin" Then
                e.Handled = True : e.KeyChar = ""
                Exit Sub
            End If
            intPoint = InStr(mstrSuji, ".")       'ピリオドの有無
            e.Handled = True
            If intPoint > 0 Then e.KeyChar = "" : Exit Sub     'OKで２度目入った場合ピリオド無視 Keypress
            If mstrSuji = "" Or mstrSuji = "-" Then mstrSuji = "0" 'つまり「.」を頭に打たれたとき
            dblSuji = CDbl(mstrSuji)
            Me.ActiveControl.Text = Format(dblSuji, "###,##0")
            mstrSuji = mstrSuji & "."               'キー入力分小数点を再設定
            Me.ActiveControl.Text = Me.ActiveControl.Text & "."
            DirectCast(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
            Exit Sub
        End If

        ' Each digit is appended to mstrSuji and the whole text is redrawn; a negated value is
        ' redrawn without appending the minus. Whole values show with thousands separators and no
        ' decimals, others with one decimal: 1234 shows 1,234 and 1234.5 shows 1,234.5.
        If bolNega = False Then mstrSuji = mstrSuji & e.KeyChar        'マイナス処理されていたらカット
        If intPoint = 0 Then e.KeyChar = ""             'pointが除去されている
        If mstrSuji <> "" Then
            dblSuji = CDbl(mstrSuji)
            If dblSuji = Fix(dblSuji) And intPoint = 0 Then
                Me.ActiveControl.Text = Format(dblSuji, "###,##0")
            Else
                Me.ActiveControl.Text = Format(dblSuji, "###,##0.0")
            End If
        End If

        ' The caret goes to the end and the key is marked handled, so the box shows only the
        ' redrawn text with the next key added after it.
        DirectCast(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
        e.Handled = True            '変更分を削除し，

    End Sub

    '************************************************************************************
    'プロシージャ名 : セットテキストデータ
    '
    '明細 Textを読み込む
    'mintMaxNo  最大書き込み行数
    'mintNo     設定文字列「page」
    '第1明細ナンバー設定
    '************************************************************************************
    Private Sub mSetTextData()
        Dim i As Integer, j As Integer

        ' Focus parks on btnF1 first, which makes mctlControl the button. The focus on row 0 at
        ' the end then finds no text box to restore, so a stale snapshot cannot overwrite the
        ' freshly loaded texts.
        btnF1.Focus()                   'カーソルを登録ボタンへ移動
        ' j starts at the line just before the page holding mintNo. mintNo 13 gives j = 10 and
        ' rows labelled 11 to 20; mintNo 0 also gives 0, so the labels run 1 to 10.
        j = Fix((mintNo - 1) / 10) * 10

        If mintMaxNo = 0 Then
            lblPage.Text = ""
        Else
            ' The page count rounds up by tens, e.g. mintNo 13 with mintMaxNo 25 shows Page. 2/3.
            lblPage.Text = "Page. " & Fix(((mintNo - 1) / 10)) + 1 & "/" & Fix((mintMaxNo - 1) / 10) + 1
        End If

        For i = 0 To 9
            j = j + 1
            mctlLabel(i).Text = CStr(j)
            ' Rows past the last line keep their line-number label but are blanked and disabled.
            If j > mintMaxNo Or mintMaxNo = 0 Then
                mEnavleChange(i, False)         'Enableは消灯
                mctlScode(i).Text = ""
                mctlHinmei(i).Text = ""
                mctlSuryo(i).Text = ""
                mctlTanka(i).Text = ""
                mctlKin(i).Text = ""
            Else
                mEnavleChange(i, True)
                mctlScode(i).Text = mstrCode(j)
                mctlHinmei(i).Text = mstrTeki(j)
                mctlSuryo(i).Text = Format(msngSuryo(j), "#,##0.0")
                mctlTanka(i).Text = Format(mdblTanka(j), "#,##0.0")
                mctlKin(i).Text = Format(mdblKin(j), "#,##0")
            End If
        Next i
        ' Focusing row 0 makes mResetGotFocus set mintNo to the page's first line, so after any
        ' redraw the cursor starts at the top of the page.
        mctlScode(0).Focus()                    '第1行scodeセット
    End Sub
    '************************************************************************************
    'プロシージャ名 : 使用禁止・許可
    '
    '引数  intline 対象行
    '      bln    True:許可 False:禁止
    '非表示
    '************************************************************************************
    Private Sub mEnavleChange(ByVal intLine As Integer, ByVal blnSet As Boolean)
        mctlScode(intLine).Enabled = blnSet
        mctlHinmei(intLine).Enabled = blnSet
        mctlSuryo(intLine).Enabled = blnSet
        mctlTanka(intLine).Enabled = blnSet
        mctlKin(intLine).Enabled = blnSet

        If blnSet = False Then
            mctlScode(intLine).BackColor = mctlScode(intLine).BackColor        'Backcolor消灯
            mctlHinmei(intLine).BackColor = mctlHinmei(intLine).BackColor
            mctlSuryo(intLine).BackColor = mctlSuryo(intLine).BackColor
            mctlTanka(intLine).BackColor = mctlTanka(intLine).BackColor
            mctlKin(intLine).BackColor = mctlKin(intLine).BackColor
        End If


    End Sub
    '************************************************************************************
    'プロシージャ名 : ファンクションキー処理
    '
    '************************************************************************************
    Private Sub frmDenp01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Function keys are routed to their buttons after moving focus there, so the button's
        ' GotFocus first undoes any uncommitted edit in the current field. F3 and F5 act only
        ' while their buttons are shown; F2 and F4 check this inside their handlers.
        If e.KeyCode = Keys.F1 Then         '登録F1
            btnF1.Focus()
            btnF1_Click(sender, e)          '伝票ON
        End If
        If e.KeyCode = Keys.F2 Then         '行挿入
            btnF2.Focus()
            btnF2_Click(sender, e)
        End If

        If btnF3.Visible = True Then
            If e.KeyCode = Keys.F3 Then     '伝票削除
                btnF3.Focus()
                btnF3_Click(sender, e)
            End If
        End If

        If e.KeyCode = Keys.F4 Then         '行削除
            btnF4.Focus()
            btnF4_Click(sender, e)
        End If

        If btnF5.Visible = True Then
            If e.KeyCode = Keys.F5 Then     '参照
                btnF5.Focus()
                btnF5_Click(sender, e)
            End If
        End If

    End Sub
    '************************************************************************************
    'プロシージャ名 : フォームプレスキー
    '
    '************************************************************************************
    Private Sub frmDenp01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter's character is marked handled here; Enter is acted on only by the KeyDown
        ' handlers.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True    'Enterキーをstopする
    End Sub
    '************************************************************************************
    'プロシージャ名 : 登録ボタン click
    '
    '************************************************************************************
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Dim strWorkDate As String

        ' A locked slip number means a slip is in progress: it is saved and the form is reset for
        ' the next slip, keeping the same date and mode. Otherwise F1 closes the form.
        If txtInput0.Enabled = False Then
            strWorkDate = txtInput1.Text
            mSaveDenpyoData()
            txtInput0.Enabled = True
            rdoAdd.Enabled = True
            rdoEdit.Enabled = True

            mClearVarName()
            ' mintNo and mintMaxNo go to 0 so that mSetTextData blanks and disables every row.
            mintNo = 0
            mintMaxNo = 0
            mSetTextData()

            txtInput1.Text = strWorkDate        'セット前の日付をいれ
            lblTokui.Text = "" : lblSeikyu.Text = ""    '表示クリア

            ' Edit mode waits for the next slip number; Add mode goes to the date, whose Enter
            ' assigns the next number.
            If rdoEdit.Checked = True Then
                txtInput0.Focus()
            Else
                txtInput1.Focus()
            End If
        Else
            Me.Close()
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : 行挿入ボタン click
    '
    '************************************************************************************
    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click
        Dim i As Integer
        Dim intRow As Integer

        If btnF2.Visible = False Then Exit Sub
        ' Insertion needs at least one line and room below the 30-line limit.
        If mintMaxNo < 1 Then Exit Sub
        If mintMaxNo >= mcintMaxNo Then MsgBox(mcintMaxNo & "行以上の入力は出来ません。", , "行挿入確認") : Exit Sub

        intRow = mintRow            'カーソル行の保存
        mintMaxNo += 1
        '挿入行以降下へずらす
        For i = mintMaxNo To mintNo + 1 Step -1
            mstrCode(i) = mstrCode(i - 1)
            mintSyoRec(i) = mintSyoRec(i - 1)
            mstrTeki(i) = mstrTeki(i - 1)
            msngSuryo(i) = msngSuryo(i - 1)
            mdblTanka(i) = mdblTanka(i - 1)
            mdblKin(i) = mdblKin(i - 1)
        Next

        mstrCode(mintNo) = ""
        mintSyoRec(mintNo) = 0
        mstrTeki(mintNo) = ""
        msngSuryo(mintNo) = 0
        mdblTanka(mintNo) = 0
        mdblKin(mintNo) = 0
        mSetTextData()              '表示データを更新
        mctlScode(intRow).Focus()   'カーソルを戻す
    End Sub
    '************************************************************************************
    'プロシージャ名 : 伝票削除
    '
    '************************************************************************************
    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim intUpdate As Integer

        If btnF3.Visible = False Then Exit Sub      '編集データナシ

        intUpdate = MsgBox("入力編集中の伝票を削除または、取消します。", vbOKCancel, "伝票削除")

        If intUpdate = vbOK Then
            ' With both parties cleared, mSaveDenpyoData writes every line and the header with
            ' party 0, which mblnDenpyoData skips when reading, so the slip counts as deleted; an
            ' unsaved new slip is written the same way and never loads.
            gudtUriDen.intTokui = 0
            gudtUriDen.intSeikyu = 0
            btnF1_Click(sender, e)
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : 行削除ボタン click
    '
    '************************************************************************************
    Private Sub btnF4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.Click
        Dim i As Integer, intUpdate As Integer
        Dim intRow As Integer, intNo As Integer

        If btnF4.Visible = False Then Exit Sub      '編集データナシ

        intRow = mintRow                            'カーソル行の保存
        intNo = mintNo
        ' Nothing happens when the cursor is below the last line.
        If mintMaxNo < intNo Then Exit Sub          'すでに行がない時は飛ばす

        ' Deleting the only line is treated as deleting the whole slip.
        If mintMaxNo = 1 Then
            btnF3_Click(sender, e)              '明細が１このときは削除ボタンへ
        Else
            intUpdate = MsgBox("No. " & mintNo & " 行を削除します。", vbOKCancel, "明細削除")
            If intUpdate = vbOK Then
                For i = intNo To mintMaxNo - 1        '削除行から繰り上げ
                    mstrCode(i) = mstrCode(i + 1)
                    mintSyoRec(i) = mintSyoRec(i + 1)
                    mstrTeki(i) = mstrTeki(i + 1)
                    msngSuryo(i) = msngSuryo(i + 1)
                    mdblTanka(i) = mdblTanka(i + 1)
                    mdblKin(i) = mdblKin(i + 1)
                Next i
                mstrCode(mintMaxNo) = ""
                mintSyoRec(mintMaxNo) = 0
                mstrTeki(mintMaxNo) = ""
                msngSuryo(mintMaxNo) = 0
                mdblTanka(mintMaxNo) = 0
                mdblKin(mintMaxNo) = 0
                mintMaxNo -= 1
                ' With the last line gone, the cursor moves up to the new last line.
                If intNo > mintMaxNo Then mintNo = mintMaxNo : intRow = (mintNo - 1) Mod 10
                mTaxKingaku()                   '金額セット
                mSetTextData()                  '表示データを更新
                mctlScode(intRow).Focus()       'カーソルを戻す
            End If
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : 参照ボタン
    '
    '************************************************************************************
    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click
        If btnF5.Visible = False Then Exit Sub      ' ヘルプ無しの時はなにもしない。

        ' Each lookup targets a field whose GotFocus handler takes the chosen code from gstrCode.
        ' For the slip lookup, Edit mode is set and focus is placed on the slip number before the
        ' dialog opens.
        Select Case mintHelpScn
            Case 1                          '伝票
                gstrReadDenpyo = ""
                rdoEdit.Checked = True
                txtInput0.Focus()
                frmDenp01a.ShowDialog()

            Case 2                          '売上先
                frmUTokui_h.ShowDialog()
                txtInput2.Focus()

            Case 3                          '請求先
                frmUTokui_h.ShowDialog()
                txtInput3.Focus()

            Case 10                         '商品マスター
                frmSyohin_h.ShowDialog()
                mctlScode(mintRow).Focus()
        End Select
    End Sub
    '************************************************************************************
    'プロシージャ名 : マイテキスト表示反転
    '
    '************************************************************************************
    Private Sub mTextRev()
        Dim strBuffer As String                                   'テキストバッファー
        ' Writes the active control's text back unchanged and empties mstrSuji, so numeric typing
        ' in the newly focused field starts a fresh number.
        strBuffer = Me.ActiveControl.Text                         'テキスト一時保管
        Me.ActiveControl.Text = ""                                 'テキスト一旦クリア
        Me.ActiveControl.Text = strBuffer                         'テキスト再表示
        mstrSuji = ""                               '作業ワーククリア
    End Sub
    '************************************************************************************
    'プロシージャ名 : 新規
    '
    'empty numbers
    '************************************************************************************
    Private Sub rdoAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAdd.Click
        ' Changing mode empties the slip number; Add goes on to the date, Edit to the slip number.
        txtInput0.Text = ""                     'もし新規に変えたなら空に
        txtInput1.Focus()
    End Sub

    Private Sub rdoEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoEdit.Click
        txtInput0.Text = ""
        txtInput0.Focus()
    End Sub
    '************************************************************************************
    'プロシージャ名 : 伝票データ・チェック
    '
    '伝票ファイルを開き対象レコードを読み込む
    ' 1802.04  Progress bar
    '************************************************************************************
    Private Function mblnDenpyoData() As Boolean
        Dim intI As Integer
        Dim intCode As Integer
        Dim intHiduke1 As Integer
        Dim intHiduke2 As Integer
        Dim intTokui As Integer
        Dim intSeikyu As Integer
        Dim intTantou As Integer

        ' The result stays False unless at least one live line of the slip is found.
        mblnDenpyoData = False
        lblHelpMsg.Text = "検索中"

        intI = 0                            ' ループカウンター
        mintMaxNo = 0                       ' 書き込み行初期化

        intCode = CInt(Val(txtInput0.Text))                      ' コードセット
        FileOpen(2, gDbSyohin, OpenMode.Random, , , Len(gudtSyohin))
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))

        ' Every detail record is read from 1 to the last, with the progress bar showing the
        ' position, so the slip's lines come back in record order.
        If LOF(4) / Len(gudtUriDen) > 0 Then
            pbrProg.Visible = True
            pbrProg.Maximum = LOF(4) / Len(gudtUriDen)
            pbrProg.Minimum = 0

            While intI <> LOF(4) / Len(gudtUriDen)      '総レコード数までリピート
                intI = intI + 1
                pbrProg.Value = intI                    'プログレス表示
                gudtUriDen.strTeki = ""
                FileGet(4, gudtUriDen, intI)

                ' A record belongs to the slip when its slip number matches, its sales party is
                ' not 0 (0 marks a deleted record) and its product number is not negative.
                If gudtUriDen.intTokui <> 0 And gudtUriDen.intSyo >= 0 And gudtUriDen.intDenRec = intCode Then
                    mintMaxNo += 1

                    ' Each match becomes the next line and keeps its record number in mintDenRec
                    ' for mSaveDenpyoData.
                    mintDenRec(mintMaxNo) = intI                            'レコードナンバー設定
                    mintSyoRec(mintMaxNo) = gudtUriDen.intSyo               '商品:商品テーブルのレコード
                    mstrTeki(mintMaxNo) = Trim(gudtUriDen.strTeki)          '摘要
                    msngSuryo(mintMaxNo) = gudtUriDen.sngSuryo              '数量
                    mdblTanka(mintMaxNo) = gudtUriDen.dblUtanka             '単価

                    ' Header values are copied from every match, so the last match supplies them.
                    ' They are put back into gudtUriDen after the loop because reading later
                    ' records overwrites it.
                    intHiduke1 = gudtUriDen.intHi1      '請求日付保存用
                    intHiduke2 = gudtUriDen.intHi2      '売上日付保存用
                    intTokui = gudtUriDen.intTokui      'deleteプログラムに
                    intSeikyu = gudtUriDen.intSeikyu    '空をセットする為に
                    intTantou = gudtUriDen.intTantou    'それぞれ保存する

                    ' Product number 0 means a free-text line with no code; otherwise the code is
                    ' read from the product file.
                    If gudtUriDen.intSyo > 0 Then         '商品レコードがあれば
                        gudtSyohin.strCode = ""         ' 初期か
                        FileGet(2, gudtSyohin, gudtUriDen.intSyo)
                        mstrCode(mintMaxNo) = Trim(gudtSyohin.strCode)      '商品コードセット
                    Else
                        mstrCode(mintMaxNo) = ""        'あるいは
                    End If
                End If
            End While

            FileClose()
            gudtUriDen.intHi1 = intHiduke1      '請求日付保存用
            gudtUriDen.intHi2 = intHiduke2      '売上日付保存用
            gudtUriDen.intTokui = intTokui      'deleteプログラムに
            gudtUriDen.intSeikyu = intSeikyu    '空をセットする為に
            gudtUriDen.intTantou = intTantou    'それぞれ保存する

            pbrProg.Visible = False

            If mintMaxNo > 0 Then               'レコードがあったら
                txtInput1.Text = gstrDate6(intHiduke1)         '日付表示
                FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
                FileOpen(2, gDbJyuDat, OpenMode.Random, , , Len(gudtKubun))

                If gudtUriDen.intTokui = 0 Then
                    lblTokui.Text = "削除された伝票です。"
                Else                                             '売上先
                    gudtUTokui.strCode = ""
                    gudtUTokui.strNa = ""
                    gudtUTokui.strName = ""
                    gudtUTokuiTmp.strJu1 = ""
                    gudtUTokuiTmp.strJu2 = ""
                    ' Reading the sales party fills its code, name and tax class. When the billing
                    ' party differs, its record is read into gudtUTokuiTmp next, and that record's
                    ' tax class is the one left in effect.
                    FileGet(1, gudtUTokui, gudtUriDen.intTokui)

                    txtInput2.Text = Trim(gudtUTokui.strCode)        '売上先名
                    lblTokui.Text = Trim(gudtUTokui.strNa)           '売上先名
                    gudtUTokuiTmp.intTax = gudtUTokui.intTax        '消費税区分
                End If
                If gudtUriDen.intSeikyu = 0 Then                    '請求先
                    lblSeikyu.Text = "削除された伝票です。"
                Else
                    If gudtUriDen.intTokui = gudtUriDen.intSeikyu Then
                        txtInput3.Text = Trim(gudtUTokui.strCode)   '請求先コード
                        lblSeikyu.Text = Trim(gudtUTokui.strNa)    '請求先名
                    Else
                        gudtUTokuiTmp.strCode = ""
                        gudtUTokuiTmp.strNa = ""
                        gudtUTokuiTmp.strName = ""
                        FileGet(1, gudtUTokuiTmp, gudtUriDen.intSeikyu)
                        txtInput3.Text = Trim(gudtUTokuiTmp.strCode)   '請求先コード
                        lblSeikyu.Text = Trim(gudtUTokuiTmp.strNa)    '請求先名
                    End If
                End If
                mscnTax()
                FileClose()

                FileOpen(7, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
                ' The slip header is read so that gudtDenkei matches this slip before mTaxKingaku
                ' updates its tax and total.
                FileGet(7, gudtDenkei, intCode)
                FileClose()

                ' mintNo points at the last line so that the page holding it is shown.
                mintNo = mintMaxNo                  'mintno
                mTaxKingaku()
                mSetTextData()
                mblnDenpyoData = True         '検索成功コード
            End If
        End If
    End Function
    '************************************************************************************
    'プロシージャ名 : 伝票書き込み
    '
    '新規なら、最終書き込み行を
    '************************************************************************************
    Private Sub mSaveDenpyoData()
        Dim i As Integer
        Dim intCode As Integer
        Dim intGyou As Integer
        Dim tokui_code As Integer
        Dim seiky_code As Integer

        '-- 全レコード削除フラグを立てる
        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        ' Every record the slip was loaded from is first written with both parties 0, marking it
        ' deleted. Lines still in use are then rewritten over their slots, so only lines that
        ' vanished stay deleted. The parties are saved and restored around this because the same
        ' gudtUriDen buffer is written.
        tokui_code = gudtUriDen.intTokui
        seiky_code = gudtUriDen.intSeikyu

        For i = 1 To mcintMaxNo
            If mintDenRec(i) > 0 Then
                gudtUriDen.intTokui = 0             'レコード削除フラグ
                gudtUriDen.intSeikyu = 0            'レコード削除フラグ
                FilePut(1, gudtUriDen, mintDenRec(i))
            End If
        Next i
        FileClose()
        gudtUriDen.intTokui = tokui_code  'Deleteプログラム用
        gudtUriDen.intSeikyu = seiky_code   'Deleteプログラム用

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '-- 最終書き込み行を取得する
        intGyou = 0
        ' intGyou becomes the highest line with a description. With none, nothing more is written,
        ' so every old record stays deleted and the header is left untouched.
        For i = 1 To mintMaxNo
            If Trim(mstrTeki(i)) <> "" Then intGyou = i
        Next
        If intGyou = 0 Then Exit Sub    '書き込む摘要がなければRETURN

        intCode = CInt(Val(txtInput0.Text))         '伝票番号
        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        gudtUriDen.srtGyoNo = 0                                         '最終行は特別処理のため
        gudtUriDen.intHi1 = gintDate6(txtInput1.Text)                   '入力日付
        gudtUriDen.intHi2 = gudtUriDen.intHi1                           '売上日付
        gudtUriDen.intHi3 = CInt(Val(Format(System.DateTime.Today, "yyyyMMdd")))

        For i = 1 To mintMaxNo
            If Trim(mstrTeki(i)) <> "" Then
                gudtUriDen.intSyo = mintSyoRec(i)               '商品:商品テーブルのレコード
                gudtUriDen.strTeki = mstrTeki(i)                '摘要
                gudtUriDen.sngSuryo = msngSuryo(i)              '数量
                gudtUriDen.dblUtanka = mdblTanka(i)             '単価
                gudtUriDen.intDenRec = intCode                  '伝票コード
                If i = intGyou Then                             '最終行はフラグを立てる
                    gudtUriDen.srtGyoNo = 99
                Else
                    gudtUriDen.srtGyoNo += 1
                End If
                ' A line without a slot is appended after the last record. The file grows with
                ' each write, so successive new lines get successive records.
                If mintDenRec(i) = 0 Then mintDenRec(i) = LOF(1) / Len(gudtUriDen) + 1
                FilePut(1, gudtUriDen, mintDenRec(i))
            End If
        Next i
        FileClose()

        ' The header record at the slip number (set into intDenRec in the loop) gets the sales
        ' party, together with the total and tax that mTaxKingaku left in gudtDenkei.
        FileOpen(7, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))    '売上先コード書き込み
        gudtDenkei.intTokui = gudtUriDen.intTokui
        FilePut(7, gudtDenkei, gudtUriDen.intDenRec)
        FileClose()
        ' Both parties are cleared afterwards, so mctlInput_GotFocus asks for a sales party again
        ' on the next slip.
        gudtUriDen.intTokui = 0  'Deleteプログラム用
        gudtUriDen.intSeikyu = 0   'Deleteプログラム用
    End Sub
    '************************************************************************************
    'プロシージャ名 : 消費税処理
    '
    '文字列と変数を返す
    '************************************************************************************
    Private Sub mscnTax()
        ' Shows the tax class of the party in gudtUTokuiTmp: 0 per bill, 1 per slip, 2 per line, 3
        ' none, 4 tax included. Classes 1 and 2 also show a warning against mixing tax rates on
        ' one slip, and they display the tax amount labels.
        lblTaxMes.Text = ""
        Select Case gudtUTokuiTmp.intTax
            Case 0
                lblTax.Text = "請求毎"
            Case 1
                lblTax.Text = "伝票毎"
                lblTaxMes.Text = "同じ伝票番号で税率の違う売上は行わないで下さい。"
            Case 2
                lblTax.Text = "明細毎"
                lblTaxMes.Text = "同じ伝票番号で税率の違う売上は行わないで下さい。"
            Case 3
                lblTax.Text = "しない"
            Case 4
                lblTax.Text = "税込"
        End Select

        If gudtUTokuiTmp.intTax = 1 Or gudtUTokuiTmp.intTax = 2 Then
            lblZeiKin.Visible = True      '外税などの時なら、消費税を表示
            lblZei.Visible = True
        Else
            lblZeiKin.Visible = False     '消費税の時は、消費税を消す
            lblZei.Visible = False
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : 金額計算及び消費税計算
    '************************************************************************************
    Private Sub mTaxKingaku()
        Dim intI As Integer
        Dim dblTax As Double                                    'スポット用
        Dim dblGokei10 As Double                                '明細毎消費税合計
        Dim dblTotal As Double                                  '合計金額
        Dim dblMeiZei As Double

        dblGokei10 = 0
        dblTax = 0


        dblTotal = 0
        dblMeiZei = 0
        ' All 30 lines are recomputed on every call, not just the current one.
        For intI = 1 To mcintMaxNo
            ' Lines without a description are forced to quantity and price 0, so their amount
            ' comes out 0.
            If Trim(mstrTeki(intI)) = "" Then msngSuryo(intI) = 0 : mdblTanka(intI) = 0 '摘要なし
            '1803.23 修正
            '-- 金額計算
            If msngSuryo(intI) * mdblTanka(intI) < 0 Then
                ' Amounts are pushed away from zero by srtHasu tenths and then truncated. With
                ' srtHasu 5, 1234.5 gives Fix(1234.5 + 0.5 + 0.009) = 1235, and -1234.5 gives
                ' -1235; with srtHasu 0 the value is simply truncated. The 0.009 lifts a product
                ' such as 999.9999999 back to 1000.
                mdblKin(intI) = Fix(msngSuryo(intI) * mdblTanka(intI) - gudtSettei.srtHasu / 10 - 0.009)   ' 金額を計算
            Else
                mdblKin(intI) = Fix(msngSuryo(intI) * mdblTanka(intI) + gudtSettei.srtHasu / 10 + 0.009)   ' 金額を計算
            End If

            '-- 集計項目の集計
            dblTotal = dblTotal + mdblKin(intI)                                 '請求累計額を計算
            '-- 立、税込 損料 金額以外の集計
            If Microsoft.VisualBasic.Left(mstrTeki(intI), 2) <> "立替" And Microsoft.VisualBasic.Left(mstrTeki(intI), 2) <> "税込" Then
                ' Descriptions starting with 立替 or 税込 (two characters) or with 非課税 or 消費税 (three
                ' characters) count toward the total but carry no tax.
                If Microsoft.VisualBasic.Left(mstrTeki(intI), 3) <> "非課税" And Microsoft.VisualBasic.Left(mstrTeki(intI), 3) <> "消費税" Then                 '1108.09 追加
                    ' A description ending in * goes to the 8% base; any other taxed line goes to
                    ' the base taxed at gudtSettei.sngTax percent. Each taxed line also adds its
                    ' own rounded line tax to dblGokei10.
                    If Microsoft.VisualBasic.Right(mstrTeki(intI), 1) = "*" Then
                        dblMeiZei += mdblKin(intI)                              '8% *が行の最後についているもの
                        If mdblKin(intI) < 0 Then
                            dblGokei10 += Fix(mdblKin(intI) * 8 / 100 - gudtSettei.srtHasu / 10 - 0.009)     ' 消費税計算
                        Else
                            dblGokei10 += Fix(mdblKin(intI) * 8 / 100 + gudtSettei.srtHasu / 10 + 0.009)     ' 消費税計算
                        End If
                    Else
                        dblTax = dblTax + mdblKin(intI)                         '非課税計は、その他税金に加算しない
                        If mdblKin(intI) < 0 Then
                            dblGokei10 += Fix(mdblKin(intI) * gudtSettei.sngTax / 100 - gudtSettei.srtHasu / 10 - 0.009)     ' 消費税計算
                        Else
                            dblGokei10 += Fix(mdblKin(intI) * gudtSettei.sngTax / 100 + gudtSettei.srtHasu / 10 + 0.009)     ' 消費税計算
                        End If
                    End If

                End If
            End If
        Next
        ' Slip-level tax rounds each base once, while dblGokei10 sums line taxes that were each
        ' rounded. At 10% with srtHasu 0, two lines of 5 give slip tax Fix(1 + 0.009) = 1 but line
        ' tax 0 + 0 = 0.
        If dblTax < 0 Then
            dblTax = Fix(dblTax * gudtSettei.sngTax / 100 - gudtSettei.srtHasu / 10 - 0.009)
        Else
            dblTax = Fix(dblTax * gudtSettei.sngTax / 100 + gudtSettei.srtHasu / 10 + 0.009)
        End If

        If dblMeiZei < 0 Then
            dblMeiZei = Fix(dblMeiZei * 8 / 100 - gudtSettei.srtHasu / 10 - 0.009)
        Else
            dblMeiZei = Fix(dblMeiZei * 8 / 100 + gudtSettei.srtHasu / 10 + 0.009)
        End If

        ' The tax class in gudtUTokuiTmp picks which result becomes the slip tax; classes 0, 3 and
        ' 4 put none on the slip.
        Select Case gudtUTokuiTmp.intTax
            Case 0          '請求毎税計算
                gudtDenkei.dblZei = 0
            Case 1          '伝票毎
                gudtDenkei.dblZei = dblTax + dblMeiZei
            Case 2          '明細鋤毎
                gudtDenkei.dblZei = dblGokei10
            Case 3          '非課税計算
                gudtDenkei.dblZei = 0
            Case 4
                gudtDenkei.dblZei = 0
        End Select

        ' Only the current row's boxes are refreshed here; the other rows are redrawn by
        ' mSetTextData.
        mctlSuryo(mintRow).Text = Format(msngSuryo(mintNo), "#,##0.0")          '数量
        mctlTanka(mintRow).Text = Format(mdblTanka(mintNo), "#,##0.0")          '単価
        mctlKin(mintRow).Text = Format(mdblKin(mintNo), "#,##0")                '金額

        gudtDenkei.dblTotal = dblTotal                                         '折り返し用
        lblZei.Text = Format(gudtDenkei.dblZei, "###,##0")
        ' The total shown is the sum of line amounts plus the slip tax.
        lblTotal.Text = Format(gudtDenkei.dblTotal + gudtDenkei.dblZei, "###,##0")
    End Sub
    '************************************************************************************
    'プロシージャ名 : マイクリアー
    '
    '************************************************************************************
    Private Sub mClearVarName()
        Dim i As Integer                        ' カウンター

        '-- 配列のリセット
        ReDim mintDenRec(mcintMaxNo)
        ' ReDim without Preserve empties the line arrays, mintDenRec included, so the next slip's
        ' save appends new records instead of reusing the old slip's slots.
        ReDim mstrCode(mcintMaxNo)
        ReDim mintSyoRec(mcintMaxNo)
        ReDim mstrTeki(mcintMaxNo)
        ReDim msngSuryo(mcintMaxNo)
        ReDim mdblTanka(mcintMaxNo)
        ReDim mdblKin(mcintMaxNo)

        '-- 入力テキストクリア
        For i = 0 To 3
            mctlInput(i).Text = ""
        Next

        For i = 0 To 9
            mctlScode(i).Text = ""
            mctlHinmei(i).Text = ""
            mctlSuryo(i).Text = ""
            mctlTanka(i).Text = ""
            mctlKin(i).Text = ""
        Next

        lblZei.Text = ""        '税合計クリア
        lblTotal.Text = ""      '請求額表示クリア
    End Sub
    '************************************************************************************
    'プロシージャ名 : 自動改頁処理
    '
    '1801.29  enterによる明細行自動改頁処理
    '************************************************************************************
    Private Sub mAutoPageChk()
        If mintMaxNo < mcintMaxNo Then
            If mintMaxNo = mintNo Then mintMaxNo += 1               '現在最終行なら１増加させる
            mintNo += 1                                             'mintNo最終レコードまで虜
            mintRow += 1
        End If

        ' Passing row 9 turns the page. mintNo already points at the next line, so the page
        ' that holds it is shown; mSetTextData then focuses row 0, whose GotFocus resets mintNo
        ' from its label.
        If mintRow = 10 Then
            mintRow = 0
            mChangePage(0)          '新しいページへ
        Else
            ' The new row was disabled by mSetTextData as lying beyond the old count, so it is
            ' enabled before taking focus.
            If mintNo <= mcintMaxNo Then mEnavleChange(mintRow, True)
            mctlScode(mintRow).Focus()  'カーソルセット
        End If
    End Sub
    '************************************************************************************
    'プロシージャ名 : ページ変更及び「page」テキスト変更
    '
    '引数 いくつページを変更するか
    '************************************************************************************
    Private Sub mChangePage(ByVal intPG As Integer)

        mintNo = mintNo + intPG                 'ページ数を増減

        If mintNo > mcintMaxNo Then mintNo = 1      '最終ページを超えたらa.改頁後１へ
        If mintNo < 1 Or mintNo > mintMaxNo Then mintNo = mintMaxNo '1ページを下回ったらb.改頁前最終ページへ
        mSetTextData()                          '明細再セット, Pageセット，mintNoセット

    End Sub
    '************************************************************************************
    'プロシージャ名 : resetGotfocus
    'Gotfocusでの共通処理
    '1802.05 mintNoへ代入を追加
    '1803.2　 全てのコントロールを共通にした
    '************************************************************************************
    Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)


        ' An edit the previous text box got without Enter is undone; the Enter handlers set
        ' mblnChangeInput to True to keep theirs.
        If TypeOf mctlControl Is TextBox Then
            If mblnChangeInput = False Then         '更新がなく外部入力コントロールなら
                mctlControl.Text = mstrChangeInput  '前コントロールに更新前テキストをセット
            End If
        End If

        ' The row comes from the sender's name and the line from that row's label: txtTanka4 on
        ' page 2 gives mintRow 4 and mintNo 15. Buttons pass through this routine too but leave
        ' both unchanged.
        If TypeOf Me.ActiveControl Is TextBox Then                              'セットの場合
            mintRow = Val(Microsoft.VisualBasic.Right(DirectCast(sender, TextBox).Name, 1))
            mintNo = Val(mctlLabel(mintRow).Text)                'mintNoをrowからセット
        End If

        ' The new snapshot is what the next focus change compares against or restores.
        mctlControl = Me.ActiveControl                          'その時のコントロール
        mstrChangeInput = Me.ActiveControl.Text                 '更新前データ
        mblnChangeInput = False                                 'データ変更なし


    End Sub



    Private Sub btnF1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.GotFocus
        ' Focus on any function button runs the same routine, so an uncommitted field edit is
        ' undone and the button becomes mctlControl.
        mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.GotFocus
        mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.GotFocus
        mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.GotFocus
        mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.GotFocus
        mResetGotFocus(sender, e)
    End Sub
    '************************************************************************************
    'プロシージャ名 : 閉じる時の処理 frmDenp01_FormClosing
    '
    ' 1802.05  終了時に綺麗にする為の作業
    '************************************************************************************
    Private Sub frmDenp01_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' rdoAdd stays disabled from the moment the header is locked until F1 saves or F3 deletes
        ' the slip, so closing is refused while a slip is open.
        If rdoAdd.Enabled = False Then
            MsgBox("伝票入力編集中はフォームを閉じることは出来ません。", , "確認")
            e.Cancel = True
        End If
    End Sub

End Class
