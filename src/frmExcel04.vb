' Prints one customer ledger page per customer through Excel. The user gives a code range, a start
' and end date and an optional closing day, and F3 starts the run. The run clears three temporary
' random files and calls mblnSyuKei001 twice, once per sales table. Each call totals amounts into
' tmp001 per billing customer, splitting them into a carry-over before the start date and period
' sales, tax and payments, and appends in-period entries to tmp002. The entries are copied into
' tmp003 in ranked order, the customers are filtered and ranked by code, and each kept customer's
' entries are written into the template sheet, printed and cleared. The text boxes share
' mctlControl, mstrChangeInput and mblnChangeInput so that a value survives leaving its box only
' if Enter confirmed it; mblnStop, set by F1 during a run, is polled to abort.
Imports Microsoft.Office.Interop
Public Class frmExcel04

    ''' <summary>
    ''' The text box that last had focus; mstrChangeInput holds its text from that moment, and
    ''' mResetGotFocus uses the pair to undo edits that were not confirmed with Enter.
    ''' </summary>
    Private mctlControl As Control
    ''' <summary>
    ''' Five slots, 0 to 4. Load fills them with txtInput0 to txtInput4, so each slot's index equals
    ''' the last digit of its box's name, which mctlInput_GotFocus depends on.
    ''' </summary>
    Private mctlInput(4) As TextBox
    Private mstrChangeInput As String           '変更前の値
    Private mblnChangeInput As Boolean          '値を変更したか？
    ''' <summary>
    ''' Set to 1 by the start-code box and 2 by the end-code box. It is reset to 0 only after a help
    ''' code is taken, so it keeps its last value while other boxes have focus.
    ''' </summary>
    Private mintHelpScn As Integer              'ヘルプ画面(1:得意先範囲)

    ''' <summary>
    ''' Cleared at the start of each run and set by btnF1_Click while the caption reads 処理中止; the
    ''' run loops and mblnSyuKei001 check it after each DoEvents.
    ''' </summary>
    Private mblnStop As Boolean
    ''' <summary>
    ''' Start and end dates as returned by gintDate6. They are set only when Enter accepts a date
    ''' box and stay 0 until then. They drive F3 visibility and the date filters in mblnSyuKei001.
    ''' </summary>
    Private mintDate1 As Integer
    Private mintDate2 As Integer
    '***************************************************************************************
    '  ロード処理                                                                          *
    '***************************************************************************************
    Private Sub frmExcel04_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        'コントロールを動的に作成
        For i = 0 To 4
            mctlInput(i) = New System.Windows.Forms.TextBox
        Next

        '画面内部のコントロール配列に設定
        mctlInput(0) = txtInput0
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2
        mctlInput(3) = txtInput3
        mctlInput(4) = txtInput4

        '動的作成したコントロールin作業用コントロール配列(GOT_FOUCUS)
        For i = 0 To 4
            ' All five boxes share both handlers, which tell the boxes apart by the sender or
            ' ActiveControl name.
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
        Next
    End Sub

    '******************************************************************************
    ' 終了処理（EXIT）
    '******************************************************************************
    Private Sub frmExcel04_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '画面を閉じる
        Me.Dispose()
    End Sub
    '***************************************************************************************
    '  GOT_FOCUS処理                                                                       *
    '***************************************************************************************
    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Runs on entry to any input box: it either takes a code returned by the help dialog or
        ' commits or reverts the previous box, then sets the prompt and button visibility for the
        ' new box.
        Dim intIndex As Integer

        'ヘルプ画面より --> 値が設定されている場合には値を設定
        If gstrCode <> "" And mintHelpScn > 0 Then
            ' btnF5_Click refocuses a code box after the help dialog, which arrives here; a
            ' non-empty gstrCode is then placed into the box chosen by mintHelpScn.
            If mintHelpScn = 1 Then txtInput0.Text = gstrCode
            If mintHelpScn = 2 Then txtInput1.Text = gstrCode
            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0
            ' The sent Enter reaches mctlInput_KeyDown, which sets mblnChangeInput and tabs on, so
            ' the inserted code is kept as if typed and confirmed. Returning skips mResetGotFocus,
            ' so the box keeps the saved state from when it first got focus.
            My.Application.DoEvents()
            'Tab -->(得意先の確認用)
            SendKeys.Send("{ENTER}")
            Return
        End If

        '前処理（値の設定）
        Call mResetGotFocus(sender, e)

        'インデックスの取得
        intIndex = Val(Microsoft.VisualBasic.Right(Me.ActiveControl.Name, 1))

        '得意先コード
        If CType(sender, TextBox).Name = "txtInput0" Then
            ' Boxes 0 and 1 set mintHelpScn, so F5 knows which box to fill; boxes 2 to 4 leave it
            ' unchanged.
            lblHelpMsg.Text = "得意先開始範囲を得意先コードで指定して下さい。"
            mintHelpScn = 1
        End If

        '得意先コード
        If CType(sender, TextBox).Name = "txtInput1" Then
            lblHelpMsg.Text = "得意先終了範囲を得意先コードで指定して下さい。"
            mintHelpScn = 2
        End If

        '開始日付
        If CType(sender, TextBox).Name = "txtInput2" Then
            lblHelpMsg.Text = "開始日付を入力して下さい。"
        End If

        '終了日付
        If CType(sender, TextBox).Name = "txtInput3" Then
            lblHelpMsg.Text = "終了日付を入力して下さい。"
        End If

        '締日
        If CType(sender, TextBox).Name = "txtInput4" Then
            lblHelpMsg.Text = "締日を指定して下さい。"
        End If

        '参照ボタン
        If intIndex = 0 Or intIndex = 1 Then
            ' intIndex is the last character of the active box's name as a number, e.g.
            ' "txtInput1" gives 1, so the reference button appears only for the two code boxes.
            btnF5.Visible = True
        Else
            btnF5.Visible = False
        End If

        '確認(F3)
        If mintDate2 > 0 And mintDate1 <= mintDate2 Then
            ' F3 appears once an end date has been accepted and the start is not later. mintDate1
            ' may still be 0, so a run without a start date is allowed, e.g. start 0 and end
            ' 250331 shows F3.
            btnF3.Visible = True
        Else
            btnF3.Visible = False
        End If

        'コントロールのテキストを選択
        mctlInput(intIndex).SelectAll()

    End Sub
    '***************************************************************************************
    '  KEY-DOWN処理                                                                        *
    '***************************************************************************************
    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter validates and confirms the current box; arrow keys and Escape move focus or clear
        ' text without confirming.
        Dim lngDate As Integer

        '復帰キーが押された場合
        If e.KeyCode = Keys.Enter Then
            '入力チェック
            Select Case ActiveControl.Name
                Case "txtInput2"        '開始日
                    ' gintDate6 returns 0 for input it rejects. Exiting then leaves focus in the
                    ' box with mblnChangeInput unset, so leaving by another key restores the
                    ' earlier text. An accepted date is rewritten in gstrDate6 form and stored.
                    lngDate = gintDate6(txtInput2.Text)
                    If lngDate = 0 Then Exit Sub
                    txtInput2.Text = gstrDate6(lngDate)
                    mintDate1 = lngDate
                Case "txtInput3"        '終了日
                    lngDate = gintDate6(txtInput3.Text)
                    If lngDate = 0 Then Exit Sub
                    txtInput3.Text = gstrDate6(lngDate)
                    mintDate2 = lngDate
                Case Else
            End Select

            '<TAB>
            mblnChangeInput = True
            SendKeys.Send("{tab}")
        End If

        'テキストの場合（TEXTBOX）
        If UCase(TypeName(ActiveControl)) = "TEXTBOX" Then
            'UP処理
            If (e.KeyCode = Keys.Up) Then
                ' Up from the first box wraps to the last, and Down from the last wraps to the
                ' first; other cases move with Shift+Tab or Tab.
                If CType(sender, TextBox).Name = "txtInput0" Then
                    mctlInput(4).Focus()
                Else
                    SendKeys.Send("+{tab}")
                End If
            End If
            'DOWN
            If e.KeyCode = Keys.Down Then
                If (ActiveControl.Name = "txtInput4") Then
                    mctlInput(0).Focus()
                Else
                    SendKeys.Send("{tab}")
                End If
            End If
            'エスケープ
            If e.KeyCode = Keys.Escape Then
                ' The cleared text is not confirmed, so moving away without Enter brings the old
                ' value back through mResetGotFocus.
                ActiveControl.Text = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' While a run is active btnF3_Click sets the caption to 処理中止, and F1 then only requests a
    ''' stop; otherwise it closes the form.
    ''' </summary>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        If btnF1.Text = "処理中止" Then
            mblnStop = True                         '処理の停止
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Function keys call the same handlers as the buttons. F3 and F5 are honoured only while their
    ''' buttons are visible, so the keyboard follows the same rules as a click.
    ''' </summary>
    Private Sub frmExcel04_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'F1(終了)　※ 特殊な対応
        If e.KeyCode = Keys.F1 Then
            btnF1.Focus()
            btnF1_Click(sender, e)
        End If

        'F3(実行)
        If btnF3.Visible = True Then
            If e.KeyCode = Keys.F3 Then
                btnF3.Focus()
                btnF3_Click(sender, e)
            End If
        End If

        'F5(参照)
        If btnF5.Visible = True Then
            If e.KeyCode = Keys.F5 Then
                btnF5.Focus()
                btnF5_Click(sender, e)
            End If
        End If

    End Sub
    '***************************************************************************************
    '　処理概要：KEY-Press                                                                  *
    '***************************************************************************************
    Private Sub frmExcel04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'フォーム全般で復帰キーを無効にする
        If e.KeyChar = ChrW(13) Then
            ' Swallows the Enter character after mctlInput_KeyDown has acted on the key.
            e.Handled = True
        End If
    End Sub
    '***************************************************************************************
    ' 　F5参照処理                                                                         *
    '***************************************************************************************
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        ' Shown modally, so the lines below run only after the dialog closes. The refocus then
        ' raises mctlInput_GotFocus, which takes any code left in gstrCode; mintHelpScn must still
        ' be set at that point.
        frmUTokui_h.ShowDialog()

        '元のテキストボックスに移動
        If mintHelpScn = 1 Then
            txtInput0.Focus()
        Else
            txtInput1.Focus()
        End If

    End Sub
    '***************************************************************************************
    '　処理概要：値を再設定する                                                             *
    '***************************************************************************************
    Private Sub mResetGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'データ保持(入力エリアの場合)
        If TypeOf mctlControl Is TextBox Then
            ' Restores the box being left unless Enter confirmed it. mctlControl is Nothing on the
            ' first call, so nothing is restored then.
            If mblnChangeInput = False Then
                mctlControl.Text = mstrChangeInput
            End If
        End If

        'データ保持
        mctlControl = ActiveControl
        ' Saves the text of the box now entering, as the value to restore if it is left
        ' unconfirmed.
        mstrChangeInput = ActiveControl.Text
        mblnChangeInput = False
    End Sub

    Private Sub chkPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrint.Click
        ' Returns focus to the first code box after the check box is toggled.
        txtInput0.Focus()
    End Sub

    '***************************************************************************************
    '****  Description : 実行ボタンイベント                      
    '***************************************************************************************
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' Any failure jumps to btnF3_Click_Err, which closes all files, shows strMsg and
        ' re-enables the form; a stop request reaches the same label with its own message.
        On Error GoTo btnF3_Click_Err

        Dim strMsg As String                                                                        '処理メッセージ
        Dim intInd As Integer
        Dim intIndex As Integer
        Dim intSentaku As Integer
        '得意先台帳
        Dim strExcelFile As String                                                                  'エクセルファイル名
        Dim oExcel As Excel.Application = Nothing                                                   'エクセルアプリケーション
        Dim oBooks As Excel.Workbook                                                                'エクセルブック
        Dim oSheet As Excel.Worksheet                                                               'エクセルシート
        Dim strDate As String
        Dim intRecode As Integer
        Dim dblKin2 As Double
        Dim blnChk As Boolean
        Dim intRow As Integer
        Dim intCol As Integer

        ' The date boxes show the dates confirmed with Enter, which the run uses.
        txtInput2.Text = gstrDate6(mintDate1) : txtInput3.Text = gstrDate6(mintDate2)
        '入力不可
        For intInd = 0 To 4
            ' Locks the inputs for the run, since their text is read again in step (3) and in the
            ' sheet title.
            mctlInput(intInd).Enabled = False
            mctlInput(intInd).BackColor = mctlInput(intInd).BackColor
        Next

        '処理中メッセージ表示
        lblHelpMsg.Text = "処理中"
        ' With this caption btnF1_Click sets mblnStop instead of closing, which is how F1 aborts
        ' the loops below.
        mblnStop = False                                                                        'F3キーのスイッチ初期化
        btnF1.Text = "処理中止"                                                                 'ボタンテキスト変更
        btnF3.Visible = False
        btnF5.Visible = False

        pbrProg0.Visible = True
        pbrProg1.Visible = True
        pbrProg2.Visible = True
        pbrProg3.Visible = True
        pbrProg4.Visible = True
        pbrProg0.Value = 0
        pbrProg1.Value = 0
        pbrProg2.Value = 0
        pbrProg3.Value = 0
        pbrProg4.Value = 0
        btnF1.Focus()

        'キッカケを作る
        My.Application.DoEvents()

        '得意先件数の取得
        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        ' Record count is file length divided by record length, e.g. 12,000 bytes of 120-byte
        ' records gives 100 customers.
        intSentaku = LOF(1) / Len(gudtUTokui)                                                       '対象件数
        ' FileClose with no arguments closes every open file number, which is why file numbers are
        ' reused freely below.
        FileClose()

        'エクセルファイルのオープン
        strMsg = "既にＥＸＣＥＬが起動しています。"
        strExcelFile = gstrMfd & "売上台帳tmp.xlsx"
        ' strMsg holds the "already running" text until the book is open, and then "エラー" or an
        ' abort's message. The handler closes Excel only when strMsg differs from that text, so
        ' the text marks the stage before Excel is open.
        oExcel = CreateObject("Excel.Application")
        oBooks = oExcel.Workbooks.Open(strExcelFile)
        oSheet = oBooks.Worksheets(1)
        strMsg = "エラー"
        ' Stops events, recalculation and redrawing while cells are written customer by customer.
        oExcel.EnableEvents = False
        oExcel.Calculation = Excel.XlCalculation.xlCalculationManual
        oExcel.ScreenUpdating = False

        'tmp001の初期化(繰越算出)
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Output)
        ' Opening for Output and closing truncates the file, so every run starts empty;
        ' mblnSyuKei001 appends to tmp002 at its current length plus one.
        FileClose()

        'tmp002の初期化(売上入金算出)
        FileOpen(2, gDbTmp002 & "Tmp", OpenMode.Output)
        FileClose()

        'tmp003の初期化(ソート用売上入金)
        FileOpen(2, gDbTmp003 & "Tmp", OpenMode.Output)
        FileClose()

        'tmp001の作成(繰越算出用)
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        ' Writes the same zeroed record once for each customer number 1 to intSentaku, so tmp001
        ' slot n belongs to customer record n. With zero customers no slot is written.
        For intInd = 0 To gcintStrucTempIndex
            gdblTmp(intInd) = 0
        Next intInd
        Call gDimStruc()

        intRecode = 0
        Do Until intRecode = intSentaku
            intRecode = intRecode + 1
            FilePut(2, gudtTemp, intRecode)
        Loop
        FileClose()


        '(1).得意先の開始終了の範囲内の得意先の売上入金取得(対象:tmp001,gudtUriDen)
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(2, gDbTmp002 & "Tmp", OpenMode.Random, , , Len(gudtUriDen))
        ' Pass 0 reads the "NEN" sales table and pass 1 reads "DAT". Both add into the same tmp001
        ' totals and append to the same tmp002, so gintSortKensu after pass 1 counts entries from
        ' both.
        FileOpen(4, gDbUriDen & "NEN", OpenMode.Random, , , Len(gudtUriDen))                    '年売上テーブルをオープン[読込]
        ' mblnSyuKei001 uses file 1 as the tmp001 slots, file 2 as the tmp002 append target and
        ' file 4 as its source. A True result means F1 stopped it.
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))                    '年入金テーブルをオープン[読込]
        '############################################################################################################################
        If mblnSyuKei001(0) = True Then strMsg = "処理を中断しました。" : GoTo btnF3_Click_Err
        '############################################################################################################################
        FileClose()

        'データが無い場合の処理
        pbrProg0.Value = pbrProg0.Maximum

        '(2).次年度(今)を月日でソート(対象:tmp002 --> tmp003)
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(2, gDbTmp002 & "Tmp", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))                    '本年度売上テーブルをオープン[読込]
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))                    '本年度入金テーブルをオープン[読込]
        '############################################################################################################################
        If mblnSyuKei001(1) = True Then strMsg = "処理を中断しました。" : GoTo btnF3_Click_Err
        '############################################################################################################################
        FileClose()

        'データが無い場合の処理
        pbrProg1.Value = pbrProg1.Maximum

        'ソート形成
        '-----------------------------------------------------------------------------------------------------------------------
        FileOpen(1, gDbTmp002 & "Tmp", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(2, gDbTmp003 & "Tmp", OpenMode.Random, , , Len(gudtUriDen))
        ' Copies tmp002 into tmp003 in rank order: entry r of tmp003 is the tmp002 record
        ' gintJunban(gintJuni(r)). mblnSyuKei001 stored each entry's date as the ranking key, and
        ' a count of 0 leaves tmp003 empty.
        If gintSortKensu > 0 Then
            pbrProg2.Maximum = gintSortKensu
            intRecode = 0
            Do
                intRecode = intRecode + 1
                pbrProg2.Value = intRecode
                intIndex = gintJunban(gintJuni(intRecode))
                FileGet(1, gudtUriDen, intIndex)
                FilePut(2, gudtUriDen, intRecode)
                '-----------------------------------------------------------------------------------------------------------------------
                If intRecode = gintSortKensu Then Exit Do
            Loop
        End If
        FileClose()
        pbrProg2.Value = pbrProg2.Maximum

        '(3).得意先テーブルの書込()
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        ' Step (3) only reads the customer table; the balances it adds up stay in memory and are
        ' used to choose and rank customers.
        FileOpen(4, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        ' gintSortKensu and the ranking arrays are reused, this time holding customer record
        ' numbers ranked by numeric code.
        gintSortKensu = 0
        If LOF(1) / Len(gudtTemp) > 0 Then
            pbrProg3.Maximum = LOF(1) / Len(gudtTemp)
            intRecode = 0
            Do
                intRecode = intRecode + 1
                pbrProg3.Value = intRecode
                FileGet(1, gudtTemp, intRecode)
                Call gStrucDim()
                FileGet(4, gudtUTokui, intRecode)
                blnChk = False
                ' Stored balance plus the pre-period carry-over from tmp001 slot 8. A customer
                ' with a zero result and no in-period entry (slot 0 still 0) is left out.
                gudtUTokui.dblKin2 = gudtUTokui.dblKin2 + gdblTmp(8)
                If gudtUTokui.dblKin2 = 0 And gdblTmp(0) = 0 Then blnChk = True
                ' Codes are compared as numbers through Val. An empty start box gives 0, so there
                ' is no lower bound; an empty end box also gives 0, so any customer with a
                ' positive code is dropped.
                If Val(gudtUTokui.strCode) < Val(txtInput0.Text) Then blnChk = True
                If Val(gudtUTokui.strCode) > Val(txtInput1.Text) Then blnChk = True
                '-----------------------------------------------------------------------------------------------------------------------
                '締日入力
                If txtInput4.Text <> "" And txtInput4.Text <> Trim(gudtUTokui.strSime) Then blnChk = True
                ' An empty closing-day box keeps every closing day; otherwise the text must equal
                ' the trimmed strSime exactly.
                If blnChk = False Then
                    gintSortKensu = gintSortKensu + 1
                    ReDim Preserve gdblHikaku(gintSortKensu)                                        'ソート用
                    ReDim Preserve gdblTemp(gintSortKensu)                                          '     〃
                    ReDim Preserve gintJuni(gintSortKensu)                                          '     〃
                    ReDim Preserve gintJunban(gintSortKensu)                                        '     〃
                    ' Stores the customer record number as the value and the numeric code as the
                    ' ranking key.
                    gintJunban(gintSortKensu) = intRecode                                           '     〃
                    gdblHikaku(gintSortKensu) = Val(gudtUTokui.strCode)                             '     〃
                    gcoSort()
                End If
                '-----------------------------------------------------------------------------------------------------------------------
                My.Application.DoEvents()
                If mblnStop = True Then strMsg = "処理を中断しました。" : GoTo btnF3_Click_Err
                ' The exit test follows the stop check, so a stop request is honoured even on the
                ' last record.
                If intRecode = LOF(1) / Len(gudtTemp) Then Exit Do
            Loop
        End If
        FileClose()
        pbrProg3.Value = pbrProg3.Maximum

        '各種テーブルをオープン
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        FileOpen(3, gDbTmp003 & "Tmp", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))                    '入金テーブルをオープン[読込]
        ' Output pass: customers are taken in code order from the ranking built in step (3).
        If gintSortKensu > 0 Then
            '#############################################################
            pbrProg4.Maximum = gintSortKensu
            intRecode = 0
            Do
                intRecode = intRecode + 1
                pbrProg4.Value = intRecode

                'ソートデータ取得
                intIndex = gintJunban(gintJuni(intRecode))                              '全データからのポインタの取得
                ' intIndex is a customer record number. It selects the tmp001 slot and customer
                ' record, and it matches entries whose intTokui or intSeikyu equals it.
                FileGet(1, gudtTemp, intIndex)                                          '仮売上テーブルを読込
                Call gStrucDim()
                gudtUTokui.strName = ""
                FileGet(2, gudtUTokui, intIndex)                                        '得意先テーブル読込
                gudtUTokui.dblKin2 = gudtUTokui.dblKin2 + gdblTmp(8)                    '繰越額

                blnChk = False
                '無いデータの印刷（前年度繰越の無い得意先）
                If gudtUTokui.dblKin2 <> 0 Then blnChk = True
                If gdblTmp(0) > 0 Then blnChk = True

                '無いデータの印刷（前年度繰越の無い得意先）
                If chkPrint.Checked = True And gdblTmp(0) = 0 Then blnChk = False

                If blnChk = True Then
                    'タイトルセット
                    oSheet.Range("A2").Value = "'" & Trim(gudtUTokui.strCode) & " " & Trim(gudtUTokui.strName)
                    oSheet.Range("A3").Value = "期間=" & txtInput2.Text & " ～ " & txtInput3.Text

                    'セット
                    oSheet.Range("B5").Value = "繰越"
                    oSheet.Range("F5").Value = Format(gudtUTokui.dblKin2, "###,##0")

                    ' intCol is the sheet row. It is incremented before each write, so the first
                    ' entry lands on row 6, under the carry-over line in row 5.
                    intCol = 5
                    intRow = 0
                    ' Every tmp003 entry is scanned for each customer. Because tmp003 is
                    ' date-ordered, the matching rows come out by date.
                    Do Until intRow = LOF(3) / Len(gudtUriDen)
                        intRow = intRow + 1

                        gudtUriDen.strTeki = ""
                        FileGet(3, gudtUriDen, intRow)
                        blnChk = False

                        '仮票エリアに書込(対象:得意先);請求先がある場合には請求額にも
                        If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then blnChk = True '異常データは処理のしようが無い！
                        ' An entry is shown when this customer is either its delivery customer or
                        ' its billing customer.
                        If gudtUriDen.intTokui <> intIndex And gudtUriDen.intSeikyu <> intIndex Then blnChk = True '対象外（呼出しインデックスと一致しない場合）
                        'False-処理
                        If blnChk = False Then
                            intCol = intCol + 1
                            '日付セット
                            strDate = gstrDate8(gudtUriDen.intHi1)
                            oSheet.Range("A" & intCol).Value = "'" & strDate

                            '売上
                            '-----------------------------------------------------------------
                            If gudtUriDen.intSyo < 0 Then
                                ' A negative intSyo marks a payment; dblUtanka holds the paid
                                ' amount.
                                strDate = "入金＞＞" & Trim(gudtUriDen.strTeki)
                                oSheet.Range("B" & intCol).Value = "'" & strDate
                                oSheet.Range("E" & intCol).Value = Format(gudtUriDen.dblUtanka, "###,##0")
                                oSheet.Range("D" & intCol).Value = "入金"
                                ' The running balance moves only when this customer is the billing
                                ' customer, so entries shown only as delivery customer do not
                                ' change it.
                                If intIndex = gudtUriDen.intSeikyu Then gudtUTokui.dblKin2 = gudtUTokui.dblKin2 - gudtUriDen.dblUtanka
                            Else
                                oSheet.Range("B" & intCol).Value = "'" & Trim(gudtUriDen.strTeki)
                                ' Whole quantities and prices are shown without decimals, others
                                ' with one decimal.
                                If gudtUriDen.sngSuryo = Fix(gudtUriDen.sngSuryo) Then                         '数量が整数であれば整数表示
                                    oSheet.Range("C" & intCol).Value = Format(gudtUriDen.sngSuryo, "###,###")
                                Else
                                    oSheet.Range("C" & intCol).Value = Format(gudtUriDen.sngSuryo, "###,##0.0")
                                End If

                                '単価
                                If gudtUriDen.dblUtanka = Fix(gudtUriDen.dblUtanka) Then                       '単価が整数であれば整数表示
                                    oSheet.Range("D" & intCol).Value = Format(gudtUriDen.dblUtanka, "###,###")
                                Else
                                    oSheet.Range("D" & intCol).Value = Format(gudtUriDen.dblUtanka, "###,##0.0")
                                End If

                                '金額
                                If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                                    ' srtHasu/10 is added away from zero before truncation, and
                                    ' 0.009 lifts products just below a whole number. For 1000.5:
                                    ' srtHasu 5 gives Fix(1001.009)=1001, srtHasu 0 gives
                                    ' Fix(1000.509)=1000, and -1000.5 with srtHasu 5 gives -1001.
                                    dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                                Else
                                    dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                                End If
                                oSheet.Range("E" & intCol).Value = Format(dblKin2, "###,###")
                                If intIndex = gudtUriDen.intSeikyu Then gudtUTokui.dblKin2 = gudtUTokui.dblKin2 + dblKin2
                            End If

                            '請求先の場合は残高を表示
                            If intIndex = gudtUriDen.intSeikyu Then
                                ' The F column shows the running balance on the billing customer's
                                ' own page, and otherwise names the billing customer, read from
                                ' the customer table at record intSeikyu.
                                oSheet.Range("F" & intCol).Value = Format(gudtUTokui.dblKin2, "###,##0")
                            Else
                                'F列に請求先
                                gudtUTokuiTmp.strCode = ""
                                gudtUTokuiTmp.strNa = ""
                                FileGet(2, gudtUTokuiTmp, gudtUriDen.intSeikyu)
                                oSheet.Range("F" & intCol).Value = Trim(gudtUTokuiTmp.strCode) & Trim(gudtUTokuiTmp.strNa)
                            End If

                            My.Application.DoEvents()
                            If mblnStop = True Then strMsg = "処理を中断しました。" : GoTo btnF3_Click_Err
                        End If
                    Loop
                    'ヘッダー行の枠
                    oSheet.Range("A4:G" & intCol).Select()
                    ' Borders from the header row 4 down to the last row written; with no entries
                    ' this covers rows 4 and 5 only.
                    With oExcel.Selection
                        .Borders(gcxlEdgeLeft).Weight = gcxlThin
                        .Borders(gcxlEdgeTop).Weight = gcxlMedium
                        .Borders(gcxlEdgeBottom).Weight = gcxlThin
                        .Borders(gcxlEdgeRight).Weight = gcxlThin
                        .Borders(gcxlInsideVertical).Weight = gcxlThin
                        .Borders(gcxlInsideHorizontal).Weight = gcxlHairline
                    End With
                    '################################
                    'Excelの印刷
                    '################################
                    oSheet.PrintOut(, , 1, , , , True)

                    '----------------------------------------------------------------------------------------------------------------------
                    oSheet.Rows("5:" & intCol).Select()                                                 'データ行の削除
                    oExcel.Selection.Delete(Shift:=gcxlUp)
                End If

                '-----------------------------------------------------------------------------------------------------------------------
                My.Application.DoEvents()
                If mblnStop = True Then strMsg = "処理を中断しました。" : GoTo btnF3_Click_Err

                ' Ends after the last ranked customer, so gintSortKensu bounds this loop just as
                ' in the copy to tmp003.
                If intRecode = gintSortKensu Then Exit Do

            Loop
            '############################################################

        End If
        FileClose()
        ' With alerts off Excel closes the book without a save prompt, so the template file is
        ' left as it was.
        oExcel.DisplayAlerts = False
        oBooks.Close()                                                                          'ブックを閉じる
        oExcel.Application.Quit()                                                               'エクセルの終了
        oExcel = Nothing
        oBooks = Nothing
        oSheet = Nothing

        '画面をクリアー
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        pbrProg3.Visible = False
        pbrProg4.Visible = False
        '入力可
        For intInd = 0 To 4
            mctlInput(intInd).Enabled = True
        Next
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()

        ' Leaves before the error label, so a normal finish skips the error message.
        Exit Sub

btnF3_Click_Err:

        '仮ファイルのクローズ
        Call FileClose()

        ' strMsg is "エラー" for failures after the book opened and 処理を中断しました。 for a stop request.
        MsgBox(strMsg, MsgBoxStyle.Critical)

        'エクセルシートのクローズ処理
        If strMsg <> "既にＥＸＣＥＬが起動しています。" Then
            ' Reached only when strMsg has changed from the "already running" text, which the
            ' existing comment before CreateObject ties to the stage after the book opened.
            oExcel.DisplayAlerts = False
            oBooks.Close()                                                                      'ブックを閉じる
            oExcel.Application.Quit()                                                           'エクセルの終了
            oBooks = Nothing
            oSheet = Nothing
            oExcel = Nothing
        End If

        '画面をクリアー
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        pbrProg3.Visible = False
        pbrProg4.Visible = False
        '入力可
        For intInd = 0 To 4
            mctlInput(intInd).Enabled = True
        Next
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()
    End Sub

    '***************************************************************************************
    '   売上サブルーチン（売上取得／売上入金を出力）                                        *
    '***************************************************************************************
    Private Function mblnSyuKei001(ByVal intProg As Integer) As Boolean
        ' Adds one sales table (file 4) into the per-customer totals in tmp001 (file 1) and
        ' appends in-period entries to tmp002 (file 2). Returns True only when a stop was
        ' requested.
        Dim dblKingaku As Double
        Dim dblHasu As Double
        Dim intIndex As Integer
        Dim intInd As Integer
        Dim blnChk As Boolean

        mblnSyuKei001 = False

        '# 売上データの処理
        If (LOF(4) / Len(gudtUriDen)) > 0 Then
            ' intProg only chooses the progress bar: 0 for the first pass, anything else for the
            ' second.
            If intProg = 0 Then
                pbrProg0.Maximum = (LOF(4) / Len(gudtUriDen))
            Else
                pbrProg1.Maximum = (LOF(4) / Len(gudtUriDen))
            End If
            intInd = 0
            Do Until intInd = LOF(4) / Len(gudtUriDen)
                intInd = intInd + 1
                If intProg = 0 Then
                    pbrProg0.Value = intInd
                Else
                    pbrProg1.Value = intInd
                End If
                gudtUriDen.strTeki = ""
                FileGet(4, gudtUriDen, intInd)
                '----------------------------------------------------------------------------------------------------
                'if 当月売上以降のコードは対象としない -->(終了)
                If gudtUriDen.intTokui > 0 And gudtUriDen.intSeikyu > 0 Then
                    ' Entries with a zero customer or billing number, or dated after the end date,
                    ' add to no total.
                    If gudtUriDen.intHi1 <= mintDate2 Then
                        '倍率で金額を算出して値を丸める
                        If (gudtUriDen.sngSuryo * gudtUriDen.dblUtanka) < 0 Then
                            dblKingaku = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - (gudtSettei.srtHasu / 10) - 0.009)
                        Else
                            dblKingaku = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + (gudtSettei.srtHasu / 10) + 0.009)
                        End If


                        ' Totals are read from, and later written back to, the slot of the billing
                        ' customer (intSeikyu), not the delivery customer.
                        FileGet(1, gudtTemp, gudtUriDen.intSeikyu)
                        Call gStrucDim()
                        '(1).当月売上開始前の売上と入金
                        '**************************************************************************************************
                        If gudtUriDen.intHi1 < mintDate1 Then
                            ' Before the start date everything goes into slot 8 as carry-over,
                            ' with payments subtracted and sales added, e.g. sales 5,000 and a
                            ' payment of 2,000 leave 3,000.
                            If gudtUriDen.intSyo < 0 Then
                                gdblTmp(8) = gdblTmp(8) - gudtUriDen.dblUtanka
                            Else
                                gdblTmp(8) = gdblTmp(8) + dblKingaku
                            End If
                            '--------------------------------------------------------------------------------------------------
                        Else
                            ' Slot 0 set to 1 marks in-period activity, which step (3) and the
                            ' output pass use to choose customers.
                            gdblTmp(0) = 1
                            If gudtUriDen.intSyo < 0 Then                                           '(2).入金の処理
                                ' Period payments add up in slot 1.
                                gdblTmp(1) = gdblTmp(1) + gudtUriDen.dblUtanka
                            Else
                                '(1).内税の集計 --->(今は輸送費等の内税分は考慮していない)
                                If dblKingaku < 0 Then
                                    ' This is the tax included in the amount: dblKingaku x sngTax /
                                    ' (sngTax + 100), rounded the same way. With sngTax 10 and
                                    ' srtHasu 0, 1100 gives Fix(100.009) = 100.
                                    dblHasu = Fix((dblKingaku * gudtSettei.sngTax / (gudtSettei.sngTax + 100)) - (gudtSettei.srtHasu / 10) - 0.009)
                                Else
                                    dblHasu = Fix((dblKingaku * gudtSettei.sngTax / (gudtSettei.sngTax + 100)) + (gudtSettei.srtHasu / 10) + 0.009)
                                End If

                                blnChk = False
                                'システムにより作成した税込の行
                                If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 2) = "税込" Then
                                    '消費税をシステムにより戻すため内税に保存
                                    gdblTmp(3) = gdblTmp(3) + dblKingaku
                                    ' Rows whose description starts with 税込 go to slots 3 (amount)
                                    ' and 7 (tax), rows starting with 消費税 go to slot 5, and any
                                    ' other sale goes to slots 2 and 9.
                                    blnChk = True
                                    'システムにより作成した税込の行
                                    gdblTmp(7) = gdblTmp(7) + dblHasu
                                    blnChk = True
                                End If
                                '消費税の行（内税計算入力処理により作成した消費税の行）
                                If Microsoft.VisualBasic.Left(gudtUriDen.strTeki, 3) = "消費税" Then
                                    '消費税からのコントロールをしない
                                    gdblTmp(5) = gdblTmp(5) + dblKingaku
                                    blnChk = True
                                End If

                                If blnChk = False Then
                                    gdblTmp(2) = gdblTmp(2) + dblKingaku                                       '売上額
                                    gdblTmp(9) = gdblTmp(9) + dblHasu
                                End If
                            End If

                            'ソートデータとして戻す(当月のみ処理)
                            '仮作成テーブル書込
                            intIndex = LOF(2) / Len(gudtUriDen) + 1

                            'ソートデータとして戻す（データがあるのに仮売上に無い場合には次の項目で処理する）
                            FilePut(2, gudtUriDen, intIndex)

                            ' The count comes from tmp002's length, not a running sum; tmp002 is
                            ' truncated before each run, so it starts at 1 every run.
                            gintSortKensu = intIndex
                            ReDim Preserve gdblHikaku(gintSortKensu)                                        'ソート用
                            ReDim Preserve gdblTemp(gintSortKensu)                                          '     〃
                            ReDim Preserve gintJuni(gintSortKensu)                                          '     〃
                            ReDim Preserve gintJunban(gintSortKensu)                                        '     〃
                            gintJunban(gintSortKensu) = gintSortKensu                                       '     〃
                            ' The entry's date is its ranking key, which later gives the date
                            ' order of tmp003.
                            gdblHikaku(gintSortKensu) = gudtUriDen.intHi1                                   '     〃
                            gcoSort()
                            '------------------------------------------------------------------------------------------------------
                        End If

                        '仮作成領域
                        Call gDimStruc()
                        ' Written back for both pre-period and in-period entries, so the next
                        ' entry for the same customer sees the updated totals.
                        FilePut(1, gudtTemp, gudtUriDen.intSeikyu)

                    End If

                    '------------------------------------------------------------------------------------------------------------
                End If
                '----------------------------------------------------------------------------------------------------
                My.Application.DoEvents()
                'ESCキーで中止
                If mblnStop = True Then
                    ' Leaves the loop at once with True; btnF3_Click then takes its stop path.
                    mblnSyuKei001 = True
                    Exit Function
                End If
                '----------------------------------------------------------------------------------------------------------
            Loop
        End If
    End Function

End Class
