''' <summary>
''' Lets the user filter sales voucher records by customer code, date prefix and summary text, list
''' the matches in a five-column grid, and open a chosen record for editing in frmDenp02b. Control
''' moves between the three input boxes with Enter and the arrow keys. F3 runs a record-by-record
''' scan of the voucher file, which the F1 button or closing the form can interrupt through
''' mblnStop. State is shared with the rest of the program through globals: gstrCode and gintRecode
''' carry a code or record number to the edit form and back from the customer reference form, and
''' gudtUriDen and gudtUTokui hold the current voucher and customer records. After the edit dialog
''' ends, the grid's GotFocus handler rewrites the selected row from gudtUriDen.
''' </summary>
Public Class frmDenp02a
    '/**********************************************************************************/
    '/* モジュール名：明細修正一覧フォーム（frmDenp02a.vb）                            */
    '/*                                                                                */
    '/*      処理説明：明細修正一覧を表示し、選択された伝票を修正する。　　　　　　　　*/
    '/*                                                                                */
    '/*--------------------------------------------------------------------------------*/
    '/*      　入力  ：                                  　　　　　　　　　　　　　　　*/
    '/*      　出力  ：                                                                */
    '/*--------------------------------------------------------------------------------*/
    '/*      備考    ：                                                                */
    '/*                                                                                */
    '/*      修正履歴：VS2005 (2007/02/09)                                             */
    '/**********************************************************************************/
    Private mctlControl As Control          'フォーカスのあるコントロール
    ''' <summary>
    ''' Slots 0 to 2 are bound to the three on-form boxes in Load; slot 3 keeps the separate TextBox
    ''' created there, and the arrow-key code only cycles indexes 0 to 2.
    ''' </summary>
    Private mctlInput(3) As TextBox         '入力欄
    ''' <summary>
    ''' Index 0 to 2 of the box holding the caret, taken from the last character of the box's name
    ''' in mResetGotFocus, e.g. "txtInput1" gives 1.
    ''' </summary>
    Private mintIndex As Integer            '入力欄：カーソル位置
    ''' <summary>
    ''' Text of the most recently focused control as it was when focus arrived; mResetGotFocus
    ''' writes it back if Enter was not pressed meanwhile.
    ''' </summary>
    Private mstrChangeInput As String       '修正内容格納
    ''' <summary>
    ''' False from the moment a control gains focus until Enter is pressed in a box or a grid row is
    ''' opened; while it is False, leaving the box discards the edits.
    ''' </summary>
    Private mblnChangeInput As Boolean      '修正内容フラグ
    ''' <summary>
    ''' Set to 1 while the customer-code box is the target of a reference lookup, so that a code
    ''' returned in gstrCode goes into txtInput0; cleared to 0 after use or when results appear.
    ''' </summary>
    Private mintHelpScn As Integer          'ヘルプスクリィンの情報
    ''' <summary>
    ''' Set by F1 or by closing the form during a search; the scan loop checks it after each record
    ''' and jumps to StopSearch.
    ''' </summary>
    Private mblnStop As Boolean             '連らん入力の停止フラグ 1.08公開 98/11/17
    ''' <summary>
    ''' Customer number from the last Enter in txtInput0; 0 turns the customer filter off in the
    ''' search.
    ''' </summary>
    Private mintTokui As Integer            '選択得意先

    '/********************************************************************************************************/
    '/*･入力フォームロード処理　（frmDenp02a_Load)　　　　　　　　　　　　　　　                           */
    '/********************************************************************************************************/
    Private Sub frmDenp02a_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intCnt As Integer               'ループカウンタ

        '入力ウィンドウ初期設定
        '入力欄の初期化
        For intCnt = 0 To 3
            ' Every slot is filled, including slot 3, which no form box replaces, so that
            ' AddHandler below never meets a Nothing entry.
            mctlInput(intCnt) = New TextBox  '入力欄
        Next

        '入力欄
        mctlInput(0) = txtInput0
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2

        '入力欄設定
        For intCnt = 0 To 3
            ' All boxes share the same GotFocus and KeyDown handlers, which branch on the sender's
            ' or the active control's name.
            AddHandler mctlInput(intCnt).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(intCnt).KeyDown, AddressOf mctlInput_KeyDown
        Next

        'カーソル位置現在値
        mblnChangeInput = True

        ' The columns hold date, customer name, summary, unit price and record number as the
        ' search fills them; a double-click reads column 4.
        grdGrid.ColumnCount = 5
        For intCnt = 0 To 4
            grdGrid.Item(intCnt, 0).Value = ""
        Next

        grdGrid.Item(0, 0).Selected = False     'セルを未選択にする

        grdGrid.AllowUserToAddRows = False      '自動行追加機能使用しない  98/10/22

        mblnStop = False                        '停止フラグの初期化 1.08公開 98/11/17

    End Sub
    '/********************************************************************************************************/
    '/*･KeyPressイベント（フォーム共通）リターンを入力したときの処理（frmDenp02a_KeyPress)                   */
    '/*                                                                              98/09/21                */
    '/********************************************************************************************************/
    Private Sub frmDenp02a_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'コントロールの移動はコントロール固有に処理する
        If e.KeyChar = ChrW(Keys.Return) Then e.Handled = True
    End Sub
    '/********************************************************************************************************/
    '/*･フォームアンロード処理    　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　            */
    '/********************************************************************************************************/
    Private Sub frmDenp02a_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frmDenp02a_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While a search runs, closing only requests a stop, as F1 does.
        If pbrProg1.Visible = True Then
            ' The loop in btnF3_Click sees this flag after its next DoEvents and ends through
            ' StopSearch; cancelling the close keeps the form and its open files alive until then.
            mblnStop = True
            e.Cancel = True
        End If
    End Sub
    '/********************************************************************************************************/
    '/*･入力項目がフォーカスを得る時処理　　　　　　　　　　                                                    */
    '/********************************************************************************************************/
    Private Sub mctlInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'コントロールがフォーカスを失った時の処理？
        mResetGotFocus(sender, e)

        '参照した最後のコードを印字
        If gstrCode <> "" And mintHelpScn > 0 Then
            ' Only the customer-code box takes a returned code; for any other value of mintHelpScn
            ' the code is simply discarded.
            If mintHelpScn = 1 Then
                txtInput0.Text = gstrCode
            End If

            ' Clearing the shared globals stops the next focus change from repeating this path.
            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0

            ' Lets pending messages run so the box shows its new text before the simulated Enter
            ' arrives.
            My.Application.DoEvents()

            ' The simulated Enter reaches mctlInput_KeyDown, which looks up the customer and moves
            ' focus on, just as if the user had typed the code and pressed Enter; the rest of this
            ' handler is skipped.
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If

        'ヘルプメッセージの表示処理
        If CType(sender, TextBox).Name = "txtInput0" Then
            ' Only txtInput0 shows the F5 button and sets mintHelpScn, so the reference lookup is
            ' offered from the customer-code box alone.
            lblHelpMsg.Text = "表示する入金先を得意先コードで入力して下さい。"
            btnF5.Visible = True
            mintHelpScn = 1
        End If
        If CType(sender, TextBox).Name = "txtInput1" Then
            lblHelpMsg.Text = "入金日付を入力して下さい。"
            btnF5.Visible = False
        End If
        If CType(sender, TextBox).Name = "txtInput2" Then
            lblHelpMsg.Text = "摘要を入力して下さい。"
            btnF5.Visible = False
        End If

        ' Focusing any input box returns the form to its input state: results are cleared, and the
        ' grid is disabled, which makes F1 close the form (see btnF1_Click).
        grdGrid.RowCount = 0        'グリッド初期クリア
        grdGrid.Enabled = False     'グリッドを触らせない＆スクロールバー表示にしない
        btnF1.Text = "終了(F1)"     '中止ボタンから終了ボタンに変更
        btnF3.Visible = True        '検索ボタンを表示
        btnF8.Visible = True        '新規入力ボタンを表示

        'コントロール名称をチェックすることにより分岐処理 98/09/24 **************
        If CType(sender, TextBox).Name = "txtInput2" Then           '入力項目名：txtInput2のとき
            ' The summary box gets its caret after the last character, so typing adds to the
            ' filter text.
            mctlInput(2).SelectionStart = Len(mctlInput(2).Text)
        Else
            Dim strTemp As String
            ' In the other boxes the text is cleared and put back, which resets their selection
            ' state instead of keeping any earlier selection.
            strTemp = Me.ActiveControl.Text
            Me.ActiveControl.Text = ""
            Me.ActiveControl.Text = strTemp
        End If


    End Sub
    '/********************************************************************************************************/
    '/*･入力項目でのKeyDown処理                                                                　            */
    '/********************************************************************************************************/
    Private Sub mctlInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'エンターキーを入力したとき
        If e.KeyCode = Keys.Enter Then

            '入力欄が変更されたときのみ処理
            mblnChangeInput = True

            ' Each Enter confirms the box, and the flag set above keeps mResetGotFocus from
            ' restoring the old text; focus then moves from box 0 to 1, 1 to 2 and 2 back to 0.
            Select Case Me.ActiveControl.Name
                Case "txtInput0"
                    ' The trimmed code goes through gintTokui to give the customer number used as
                    ' the search filter; the box and the label are then refilled from gudtUTokui,
                    ' so the box shows the code as held there rather than as typed.
                    mintTokui = CInt(gintTokui(Trim(txtInput0.Text)))
                    txtInput0.Text = Trim(gudtUTokui.strCode)        '********************************12/04
                    lblTokui.Text = Trim(gudtUTokui.strNa)           '********************************12/04
                    mctlInput(1).Focus()
                Case "txtInput1"
                    mctlInput(2).Focus()
                Case "txtInput2"
                    mctlInput(0).Focus()
            End Select
        End If

        'コントロール内でのカーソル移動                       '     98/10/22
        '移動(左）*******************************************************************'     98/10/22
        If e.KeyCode = Keys.Left Then
            ' Left leaves the box only when the caret is at position 0 with nothing selected; from
            ' box 0 it wraps to box 2, otherwise it goes to the box before.
            If mctlInput(mintIndex).SelectionStart = 0 And mctlInput(mintIndex).SelectionLength = 0 Then  '非選択で行頭位置のとき
                If mintIndex = 0 Then
                    mintIndex = 2
                Else
                    mintIndex = mintIndex - 1
                End If
                mctlInput(mintIndex).Focus()
            End If
        End If

        '移動（右）*****************************************************************
        If e.KeyCode = Keys.Right Then
            ' Right leaves the box when the caret sits after the last character, e.g. caret 4 in a
            ' four-character text; box 2 wraps to box 0. The selection length is not checked here.
            If mctlInput(mintIndex).SelectionStart = Len(mctlInput(mintIndex).Text) Then    '行末位置のとき
                If mintIndex = 2 Then
                    mintIndex = 0
                Else
                    mintIndex = mintIndex + 1
                End If
                mctlInput(mintIndex).Focus()
            End If
        End If

        '移動（上）*****************************************************************
        If e.KeyCode = Keys.Up Then
            ' Up and Down cycle through the same three boxes by control name: Up goes 0 to 2, 1 to
            ' 0 and 2 to 1, and Down goes the other way.
            If Me.ActiveControl.Name = "txtInput0" Then
                txtInput2.Focus()
                Exit Sub
            End If
            If Me.ActiveControl.Name = "txtInput1" Then
                txtInput0.Focus()
                Exit Sub
            End If
            If Me.ActiveControl.Name = "txtInput2" Then
                txtInput1.Focus()
                Exit Sub
            End If
        End If

        '移動（下）
        If e.KeyCode = Keys.Down Then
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

        'Escキーで入力欄をクリア
        If e.KeyCode = Keys.Escape Then
            ' Esc empties the focused box; because mblnChangeInput is not set, leaving the box
            ' without Enter restores the earlier text.
            Me.ActiveControl.Text = ""
        End If

    End Sub
    '/********************************************************************************************************/
    '/*･ファンクションキーでのキーダウンイベント    　　　　　　　　　　　　  　　　　　　　　　　　　　　            */
    '/********************************************************************************************************/
    Private Sub frmDenp02a_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'ファンクションキーによる動作
        'F1キー（中止）：押下イベント発行
        If e.KeyCode = Keys.F1 Then
            ' F1 is handled in every state; btnF1_Click decides whether to stop, close or return
            ' to input.
            Call btnF1_Click(sender, e)
        End If
        'F3キー（検索）：押下イベント発行
        If e.KeyCode = Keys.F3 And btnF3.Visible = True Then
            ' Focusing the button first runs mResetGotFocus through btnF3_GotFocus, which puts
            ' back any text typed into a box without Enter before the search reads the boxes.
            btnF3.Focus()
            Call btnF3_Click(sender, e)
        End If
        'F5キー（参照）：押下イベント発行
        If e.KeyCode = Keys.F5 And btnF5.Visible = True Then
            ' As with F3, focusing the button first discards an unconfirmed edit in the current
            ' box.
            btnF5.Focus()
            Call btnF5_Click(sender, e)
        End If
        'F8キー（新規入力）：押下イベント発行
        If e.KeyCode = Keys.F8 And btnF8.Visible = True Then
            ' F8 is acted on only while its button is visible, which is never the case during a
            ' search, because the search hides it.
            Call btnF8_Click(sender, e)
        End If
    End Sub
    '/********************************************************************************************************/
    '/*･中止ボタン押下処理　                                                                     　            */
    '/********************************************************************************************************/
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        '連らん入力の停止フラグ 1.08公開 98/11/17
        If pbrProg1.Visible = True Then
            ' A search is running, so only the flag is set; the scan loop does the cleanup.
            mblnStop = True
            Exit Sub
        End If

        ' With the grid disabled the form is in its input state, so F1 closes it.
        If grdGrid.Enabled = False Then
            Close()
            Exit Sub
        End If

        Dim intCnt As Integer       'カウンタ

        '入力制御を有効に
        For intCnt = 0 To 2
            ' Results are showing: the boxes are re-enabled so that a new search can be set up,
            ' and focusing txtInput0 clears the grid through mctlInput_GotFocus.
            mctlInput(intCnt).Enabled = True
        Next

        txtInput0.Focus()           'フォーカス:FutureCode
    End Sub
    '/********************************************************************************************************/
    '/*･グリッドイベント　　　　　(DoubleClick)　                                                  　          */
    '/********************************************************************************************************/
    Private Sub grdGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DoubleClick
        Dim intCol As Integer        'カーソル位置　列
        Dim intRow As Integer        'カーソル位置　行

        'カーソル位置取得
        intCol = grdGrid.CurrentCell.ColumnIndex
        ' Column 4 holds the voucher record number written by the search; Val turns it into the
        ' number passed on in gintRecode, and gstrCode gets the same value as text.
        intRow = grdGrid.CurrentCell.RowIndex
        gstrCode = CStr(grdGrid.Item(4, intRow).Value)
        gintRecode = Val(grdGrid.Item(4, intRow).Value)

        '入力欄が変更されたときのみ処理
        mblnChangeInput = True

        'データを選択して画面遷移
        If gintRecode > 0 Then
            ' Only a row with a positive record number opens the edit dialog; refocusing the grid
            ' afterwards makes grdGrid_GotFocus refresh this row.
            frmDenp02b.ShowDialog()
            grdGrid.Focus()
        End If

    End Sub
    '/********************************************************************************************************/
    '/*･グリッドイベント　(KeyDown)　                                                                           */
    '/********************************************************************************************************/
    Private Sub grdGrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on a row acts the same as a double-click.
            grdGrid_DoubleClick(sender, e)
        End If
    End Sub
    '/********************************************************************************************************/
    '/*･グリッドフォーカスを得る                                        　                                  */
    '/********************************************************************************************************/
    Private Sub grdGrid_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.GotFocus
        Dim intRow As Integer       'カーソル位置　行
        Dim strHi1 As String        '売上日

        '参照した得意先コードを表示
        If gintRecode > 0 Then
            'カーソル位置取得
            intRow = grdGrid.CurrentCell.RowIndex

            ' gintRecode above zero means the edit dialog was just opened for the current row, so
            ' the row is rebuilt from gudtUriDen in the same layout the search uses.
            strHi1 = gstrDate8(gudtUriDen.intHi1)
            grdGrid.Item(0, intRow).Value = strHi1

            ' A customer number of 0 marks the voucher as deleted; otherwise the name is read from
            ' the customer ledger at that record number, with file 1 opened just for this read.
            If gudtUriDen.intTokui = 0 Then
                gudtUTokui.strNa = "削除された伝票です。"
            Else
                gudtUTokui.strNa = ""
                FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))           '得意先台帳オープン     ****12/04
                FileGet(1, gudtUTokui, gudtUriDen.intTokui)
                ' FileClose without arguments closes every file opened through FileOpen.
                FileClose()
            End If

            grdGrid.Item(1, intRow).Value = Trim(gudtUTokui.strNa)
            grdGrid.Item(2, intRow).Value = Trim(gudtUriDen.strTeki)
            ' The unit price is shown with thousands separators, e.g. 1234567 becomes "1,234,567".
            grdGrid.Item(3, intRow).Value = Format(gudtUriDen.dblUtanka, "###,###")
        End If
        ' Resetting the number means later focus changes leave the grid rows untouched.
        gintRecode = 0
    End Sub
    '/********************************************************************************************************/
    '/*･検索ボタン押下処理　　　                                                                            */
    '/********************************************************************************************************/
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim intCnt As Integer        'ループカウンタ
        Dim intRecode As Integer    'レコード数
        Dim strHi1 As String        '日付
        Dim strTemp As String       '日付編集用

        '連らん入力の停止フラグ 1.08公開 98/11/17
        mblnStop = False

        '入力制御を不能に
        For intCnt = 0 To 2
            ' The boxes are locked during the scan, so the filter values cannot change in the
            ' middle of a search.
            mctlInput(intCnt).Enabled = False
            mctlInput(intCnt).BackColor = mctlInput(intCnt).BackColor
        Next
        grdGrid.Enabled = False     'グリッドを触らせない
        ' Focus moves to F1, now labelled as the stop button, so pressing Enter on it or clicking
        ' it stops the scan.
        btnF1.Focus()
        btnF1.Text = "中止(F1)"     '中止ボタンに変更
        btnF3.Visible = False
        btnF5.Visible = False
        btnF8.Visible = False

        lblHelpMsg.Text = "処理中・・・"
        ' Repaints the disabled controls and the message before the long loop starts.
        My.Application.DoEvents()

        ' The date box is used as a prefix of the formatted date; when it is empty, every record
        ' passes this test.
        strTemp = Trim(txtInput1.Text)

        intCnt = 0
        intRecode = 0

        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))              '得意先台帳オープン
        ' Voucher records have a fixed length, so the record count is the file length divided by
        ' Len(gudtUriDen), and records are read by number from 1 to that count.
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))     '伝票ファイルオープン

        grdGrid.RowCount = 0                                               'グリッド初期クリア  98/10/6
        If (LOF(4) / Len(gudtUriDen)) > 0 Then                             '1.08公開 98/11/09
            pbrProg1.Visible = True                                        'プログレスバー表示  98/10/6

            pbrProg1.Maximum = LOF(4) / Len(gudtUriDen)                    '1.08公開 98/11/09
            ' intCnt is the 1-based record number; a 10-record file, for example, is read with
            ' numbers 1 to 10.
            While intCnt <> LOF(4) / Len(gudtUriDen)
                intCnt = intCnt + 1

                pbrProg1.Value = intCnt

                gudtUriDen.strTeki = ""
                FileGet(4, gudtUriDen, intCnt)

                '抽出用条件
                Dim blnNotSelect As Boolean
                Dim intInStr As Integer

                blnNotSelect = False

                ' A record is kept only if every test below leaves blnNotSelect False: customer
                ' and billing numbers both set, the chosen customer if there is one, intSyo below
                ' 0, a summary that is not blank and contains the filter text, and a date that
                ' starts with the date filter.
                If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then '売上先コードまたは請求先コードNULL
                    blnNotSelect = True
                End If

                If mintTokui > 0 Then
                    If mintTokui <> gudtUriDen.intTokui Then               '得意先
                        blnNotSelect = True '2000/02/25 CHG
                    End If
                End If

                ' Any intSyo of 0 or more excludes the record, so only negative values are listed.
                If gudtUriDen.intSyo > -1 Then '0・1以外のとき               '請求or支払データ
                    blnNotSelect = True
                End If

                ' InStr returns 1 when the search text is empty, so an empty summary filter keeps
                ' every record whose summary is not blank.
                intInStr = InStr(gudtUriDen.strTeki, Trim(txtInput2.Text)) '摘要

                ' Asc gives the code of the first character; 0 there means a summary that starts
                ' with a null character.
                If Trim(gudtUriDen.strTeki) = "" Or Asc(gudtUriDen.strTeki) = 0 Or intInStr = 0 Then blnNotSelect = True

                strHi1 = gstrDate8(gudtUriDen.intHi1)                      '日付
                ' Left with length 0 returns an empty string, so an empty date filter excludes
                ' nothing; with "2007" typed, only dates whose text starts with "2007" are kept.
                If Strings.Left(strHi1, Len(strTemp)) <> strTemp Then blnNotSelect = True

                '抽出
                If blnNotSelect = False Then
                    intRecode = intRecode + 1

                    ' The grid grows by one row per match, and intRecode - 1 is the index of that
                    ' new row.
                    grdGrid.RowCount = grdGrid.RowCount + 1
                    grdGrid.Item(0, intRecode - 1).Value = strHi1          '日付

                    If gudtUriDen.intTokui = 0 Then
                        gudtUTokui.strNa = "削除された伝票です。"
                    Else
                        gudtUTokui.strNa = ""
                        ' intTokui is the customer's record number in file 1.
                        FileGet(1, gudtUTokui, gudtUriDen.intTokui)
                    End If

                    grdGrid.Item(1, intRecode - 1).Value = Trim(gudtUTokui.strNa)         '得意先名
                    grdGrid.Item(2, intRecode - 1).Value = Trim(gudtUriDen.strTeki)       '摘要
                    grdGrid.Item(3, intRecode - 1).Value = Format(gudtUriDen.dblUtanka, "###,###") '単価
                    ' The voucher record number is stored so that a double-click can reopen
                    ' exactly this record.
                    grdGrid.Item(4, intRecode - 1).Value = intCnt               'レコード番号

                End If
                ' Pumping messages after each record keeps the progress bar moving and lets F1 or
                ' a close request set mblnStop during the loop.
                My.Application.DoEvents()
                '連らん入力の停止フラグ 1.08公開 98/11/17
                If mblnStop = True Then GoTo StopSearch

            End While
            grdGrid.AllowUserToAddRows = False  '自動行追加機能使用しない  98/10/22
        End If

        ' Closes both files at once.
        FileClose()                                                         'ファイルクローズ
        grdGrid.ReadOnly = True                                             '入力制御  98/10/02
        pbrProg1.Visible = False                                            'プログレスバー非表示  98/10/6

        ' With matches, the grid gets focus for a selection; with none, input resumes at the
        ' customer-code box.
        If intRecode > 0 Then
            grdGrid.Enabled = True                                          'グリッドを触らせる  98/09/18
            lblHelpMsg.Text = "データを選択して下さい。"                    '98/09/25
            mintHelpScn = 0
            grdGrid.Focus()
        Else
            grdGrid.Enabled = False                                         '件数0のときはグリッドを触らせない  98/10/02
            '入力制御を有効に
            intCnt = 0
            For intCnt = 0 To 2
                mctlInput(intCnt).Enabled = True
            Next
            txtInput0.Focus()           'フォーカス:FutureCode
        End If
        Exit Sub

        '連らん入力の停止処理 1.08公開 98/11/17
StopSearch:

        ' An interrupted search keeps the rows found so far and then ends in the same way as a
        ' finished one.
        FileClose()                                                         'ファイルクローズ
        pbrProg1.Visible = False                                            'プログレスバー非表示

        If intRecode > 0 Then
            grdGrid.Enabled = True                                          'グリッドを触らせる  98/09/18
            lblHelpMsg.Text = "データを選択して下さい。"                    '98/09/25
            mintHelpScn = 0
            grdGrid.Focus()
        Else
            grdGrid.Enabled = False     '件数0のときはグリッドを触らせない  98/10/02
            '入力制御を有効に
            intCnt = 0
            For intCnt = 0 To 2
                mctlInput(intCnt).Enabled = True
            Next
            txtInput0.Focus()           'フォーカス:FutureCode
        End If
    End Sub
    '/********************************************************************************************************/
    '/*･ガイドラインの表示処理                                                                  　            */
    '/********************************************************************************************************/
    Private Sub mResetGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '入力欄が変更されているとき、元に戻す
        If TypeOf mctlControl Is System.Windows.Forms.TextBox Then
            ' mblnChangeInput still False means no Enter was pressed since this control gained
            ' focus, so its text goes back to the value saved then.
            If mblnChangeInput = False Then
                mctlControl.Text = mstrChangeInput
            End If
        End If

        'カーソルの現在位置？ *************************************
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            ' The index is updated only when a box is active; when a button takes focus, mintIndex
            ' keeps the last box index.
            mintIndex = Val(Strings.Right(CType(sender, TextBox).Name, 1))
        End If
        ' The snapshot is taken for whatever control is now active, buttons included, ready for
        ' the next focus change.
        mctlControl = Me.ActiveControl                  'コントロール
        mstrChangeInput = Me.ActiveControl.Text         'テキストセット

        mblnChangeInput = False

    End Sub
    '/********************************************************************************************************/
    '/*･中止ボタンがフォーカスを得る処理                                                                  　            */
    '/********************************************************************************************************/
    Private Sub btnF1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.GotFocus
        ' Buttons run the same snapshot logic, so moving from a box to a button also discards
        ' unconfirmed edits.
        mResetGotFocus(sender, e)
    End Sub
    '/********************************************************************************************************/
    '/* 検索ボタンがフォーカスを得る処理　　　　　　　　　　　　　　　　　　　　　　　　　　　　          */
    '/********************************************************************************************************/
    Private Sub btnF3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.GotFocus
        mResetGotFocus(sender, e)
    End Sub
    '/********************************************************************************************************/
    '/* 参照ボタンがフォーカスを得る処理　　　　　　　　　　　　　　　　　　　　　　　　　　　　          */
    '/********************************************************************************************************/
    Private Sub btnF5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.GotFocus
        mResetGotFocus(sender, e)
    End Sub
    '/********************************************************************************************************/
    '/* 参照ボタン押下処理(FuntionKey F5)                                                      　            */
    '/********************************************************************************************************/
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        '参照ボタンクリック時は得意先フォームを起動（使用中）
        If btnF5.Visible = False Then Exit Sub

        ' The reference dialog runs modally; refocusing txtInput0 afterwards runs
        ' mctlInput_GotFocus, which takes up any code left in gstrCode and sends Enter.
        frmUTokui_h.ShowDialog()
        txtInput0.Focus()
    End Sub
    '/********************************************************************************************************/
    '/*･新規入力ボタン押下イベント処理                                                                        */
    '/********************************************************************************************************/
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        If btnF8.Visible = False Then Exit Sub
        ' This form is closed first; the new-entry form then opens from the menu, once this
        ' form's dialog has ended.
        Me.Close()          'このフォームのインスタンス破棄
        Dispose()           'このフォームが使っているコンポーネント破棄

        frmMenu01.BeginInvoke(New MethodInvoker(Sub() frmDenp02.ShowDialog()))
    End Sub
End Class
