' Produces invoices from sales data through Excel templates: it prints them, or saves a cover PDF
' and a detail PDF per customer and can send both by Outlook mail. The four input boxes share one
' GotFocus handler and one KeyDown handler. Pressing Enter in the date box checks the date and
' stores it in mintDate, and a positive mintDate shows the F3 run button. btnF3_Click makes three
' passes: it totals each sale line dated up to mintDate into a work record for its billing
' customer, then lists and sorts the customers to bill, then fills one template copy per listed
' customer. While a run is active, the F1 button only sets mblnStop, and the run loops check that
' flag after each DoEvents.
Option Strict Off

Imports Microsoft.Office.Interop
Imports OutLook = Microsoft.Office.Interop.Outlook
Imports VB = Microsoft.VisualBasic

Public Class frmExcel01
    '---------------------------------------------------------------------------------------
    ' プロジェクト        ： 売上請求システム
    ' モジュール名        ： frmExcel01.frm
    ' 処理機能            ： 請求書を出力する。
    ' 備考                ： none
    '==========================================================================================
    ' フォーム専用配列
    Private mctlControl As Control                              ' コントロールの一時退避用
    ''' <summary>
    ''' Holds four slots, indexes 0 to 3, which match the digit at the end of txtInput0 to
    ''' txtInput3. GotFocus finds a box's slot from the last character of its name, so a new box
    ''' must follow the same naming.
    ''' </summary>
    Private mctlInput(3) As TextBox                             ' 入力テキストボックスの配列
    ''' <summary>
    ''' Holds the text the focused box had when it received focus. mResetGotFocus writes it back if
    ''' the box is left without confirming with Enter.
    ''' </summary>
    Private mstrChangeInput As String                           ' 変更フラグ用退避
    ''' <summary>
    ''' Is set to True by Enter in KeyDown and cleared when another box takes focus. It decides
    ''' whether the previous box keeps its edited text.
    ''' </summary>
    Private mblnChangeInput As Boolean                          ' 変更フラグ
    ''' <summary>
    ''' Holds 1 after focus enters the "from" code box and 2 after the "to" code box. It is not
    ''' reset when focus enters boxes 2 or 3, so it keeps the last code box visited until a lookup
    ''' code is consumed. Both btnF5_Click and GotFocus read it.
    ''' </summary>
    Private mintHelpScn As Integer                              ' ヘルプサーチを判断するフラグ
    ''' <summary>
    ''' Is set only by btnF1_Click while the caption reads as a stop button. It is polled inside the
    ''' run loops, so a stop takes effect at the next sale line.
    ''' </summary>
    Private mblnStop As Boolean                                 ' 印刷中止フラグ
    ''' <summary>
    ''' Holds the date value from gintDate6 after Enter in the date box. It stays 0 until a date is
    ''' accepted, and F3 stays hidden while it is 0. Sale lines with intHi1 greater than this value
    ''' are left out of every total and detail list.
    ''' </summary>
    Private mintDate As Integer                                 ' 請求日入力時保存
    '------------------------------------------------------------------------------------------
    '   機能        ：フォームがロードされた時の処理
    '   備考        ：必要な変数を初期化する
    Private Sub frmExcel01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intLp As Integer                                    ' ループ
        For intLp = 0 To 3
            mctlInput(intLp) = New TextBox
        Next intLp
        '
        mctlInput(0) = txtInput0
        ' Points the array slots at the designer boxes so that slot n is txtInput n. The shared
        ' handlers depend on this mapping.
        mctlInput(1) = txtInput1
        mctlInput(2) = txtInput2
        mctlInput(3) = txtInput3
        '
        For intLp = 0 To 3
            ' Wires both events of all four boxes to the same two methods at run time, because
            ' those methods carry no Handles clause. Without this loop, none of the focus or key
            ' logic would run.
            AddHandler mctlInput(intLp).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(intLp).KeyDown, AddressOf mctlInput_KeyDown
        Next intLp
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：フォームが閉じられた時の処理
    '   備考        ：なし
    Private Sub frmExcel01_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：入力テキストがフォーカスを受け取った時の処理
    '   備考        ：イベントプロシジャー
    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intIndex As Integer
        '
        If gstrCode <> "" And mintHelpScn > 0 Then              ' ヘルプ画面から戻った場合
            If mintHelpScn = 1 Then                             ' 得意先範囲［Ｆｒｏｍ］
                ' mintHelpScn decides which box gets the code: 1 means the "from" box and 2 means
                ' the "to" box.
                txtInput0.Text = gstrCode
            End If
            If mintHelpScn = 2 Then                             ' 得意先範囲［ Ｔｏ ］
                txtInput1.Text = gstrCode
            End If
            '
            gstrCode = ""                                       ' ワーク初期化
            mintHelpScn = 0
            gintRecode = 0
            '
            Application.DoEvents()
            '
            System.Windows.Forms.SendKeys.Send("{ENTER}")
        Else
            ' This must run before the new box's text is saved. It first restores the box being
            ' left, then records the new one.
            Call mResetGotFocus(sender, e)                      ' 他のコントロールをリセット処理
            '
            intIndex = Val(VB.Right(Me.ActiveControl.Name, 1))  ' 入力テキストのインデックスをセット
            '
            If CType(sender, TextBox).Name = "txtInput0" Then
                lblHelpMsg.Text = "得意先開始範囲を得意先コードで指定して下さい。"
                mintHelpScn = 1
            End If
            If CType(sender, TextBox).Name = "txtInput1" Then
                lblHelpMsg.Text = "得意先終了範囲を得意先コードで指定して下さい。"
                mintHelpScn = 2
            End If
            If CType(sender, TextBox).Name = "txtInput2" Then lblHelpMsg.Text = "請求日付を入力して下さい。"
            If CType(sender, TextBox).Name = "txtInput3" Then lblHelpMsg.Text = "締日を指定して下さい。"
            '
            If intIndex = 0 Or intIndex = 1 Then                ' ショートカットがある場合
                btnF5.Visible = True                            ' ＳＨＭの使用設定
            Else
                btnF5.Visible = False
            End If
            ' F3 is offered only once a date has been accepted. Moving between boxes does not hide
            ' it again after that.
            If mintDate > 0 Then
                btnF3.Visible = True
            Else
                btnF3.Visible = False
            End If
            '
            mctlInput(intIndex).SelectAll()
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：入力テキストのキー押下時の処理
    '   備考        ：イベントプロシジャー
    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter confirms the current box. Only the date box is checked before focus moves on.
        If e.KeyCode = Keys.Enter Then
            Select Case Me.ActiveControl.Name
                Case Is = "txtInput2"                           ' 請求日
                    ' A result of 0 from gintDate6 counts as a rejected date. The handler exits
                    ' before setting the change flag or tabbing, so focus stays on the box.
                    If gintDate6(txtInput2.Text) = 0 Then
                        Exit Sub
                    End If
                    ' The box is rewritten in the form gstrDate6 produces, and mintDate is then
                    ' read back from that rewritten text. The stored value therefore matches what
                    ' the box shows.
                    txtInput2.Text = gstrDate6(gintDate6(txtInput2.Text))
                    mintDate = gintDate6(txtInput2.Text)
            End Select
            ' The flag is set for every box on Enter. This is what lets mResetGotFocus keep the
            ' new text when focus leaves.
            mblnChangeInput = True                              ' 変更フラグ設定
            System.Windows.Forms.SendKeys.Send("{tab}")         ' Tabキー代行入力
        End If
        '
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            If e.KeyCode = Keys.Up Then
                If CType(sender, TextBox).Name = "txtInput0" Then
                    mctlInput(3).Focus()
                Else
                    System.Windows.Forms.SendKeys.Send("+{tab}")  ' Shift+Tabキー代行入力
                End If
            End If
            If e.KeyCode = Keys.Down Then
                If Me.ActiveControl.Name = "txtInput3" Then
                    mctlInput(0).Focus()
                Else
                    System.Windows.Forms.SendKeys.Send("{tab}")  ' Tabキー代行入力
                End If
            End If
            ' Escape empties the box but does not set the change flag. Leaving without Enter
            ' therefore brings the saved text back.
            If e.KeyCode = Keys.Escape Then
                Me.ActiveControl.Text = ""
            End If
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：フォーム上でキーが押された時の処理
    '   備考        ：なし
    Private Sub frmExcel01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            btnF1.Focus()
            Call btnF1_Click(sender, e)
        End If

        ' F3 and F5 act only while their buttons are visible, so the shortcuts follow the same
        ' rules GotFocus and btnF3_Click apply to the buttons. Focus moves to the button first, as
        ' a mouse click would.
        If btnF3.Visible Then
            If e.KeyCode = Keys.F3 Then
                btnF3.Focus()
                Call btnF3_Click(sender, e)
            End If
        End If
        '
        If btnF5.Visible Then
            If e.KeyCode = Keys.F5 Then
                btnF5.Focus()
                Call btnF5_Click(sender, e)
            End If
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：フォームが押された時の処理
    '   備考        ：なし
    Private Sub frmExcel01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr
                e.Handled = True                                ' Enter時のBeep音防止
        End Select
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：終了ボタンが押された時の処理
    '   備考        ：なし
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' The button caption doubles as the run state. btnF3_Click sets this caption at the start
        ' of a run and restores the normal caption when the run ends, so during a run the click
        ' only requests a stop.
        If btnF1.Text = "出力中止" Then
            mblnStop = True
        Else
            Me.Close()
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：表示ボタンが押された時の処理
    '   備考        ：なし
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        ' The lookup is modal. After it closes, focus goes back to the box that asked for it,
        ' which fires GotFocus. There, a code left in gstrCode is copied into that box.
        frmUTokui_h.ShowDialog()
        '
        If mintHelpScn = 1 Then
            txtInput0.Focus()
        Else
            txtInput1.Focus()
        End If
    End Sub

    Private Sub chkPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrint.Click
        txtInput0.Focus()
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：他のコントロールをリセット処理
    '   備考        ：なし
    Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' mctlControl is Nothing before any box has had focus, and TypeOf Nothing Is TextBox is
        ' False, so the first call only records. For example, if box 0 held "100", the user typed
        ' "200" and then clicked box 1 without Enter, box 0 shows "100" again.
        If TypeOf mctlControl Is TextBox Then
            If mblnChangeInput = False Then                     ' 変更フラグ確認
                mctlControl.Text = mstrChangeInput              ' Printフィールドに値を再セット
            End If
        End If
        ' 一時退避
        mctlControl = Me.ActiveControl                          ' 元のコントロールを退避
        mstrChangeInput = Me.ActiveControl.Text                 ' テキストを退避
        mblnChangeInput = False
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能        ：印刷ボタンが押された時の処理
    '   備考        ：なし
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' Each run makes three passes over fixed-length random files. First it totals each sale
        ' line into a work record, then it selects and sorts the customers to bill, then it writes
        ' Excel output per customer. Work slots in gdblTmp: 0 marks any sale, 1 payments, 2
        ' standard-rate sales, 3 sales whose text ends in "*", 4 and 5 tax-included sales split
        ' the same way, 6 non-taxable amounts, 7 and 8 tax for slots 2 and 3, and 9 lines
        ' beginning with "消費税".
        Dim xlApp As Excel.Application, xlBook As Excel.Workbook
        Dim xlApp2 As Excel.Application, xlBook2 As Excel.Workbook, xlSheet2 As Excel.Worksheet
        Dim xlSheet As Excel.Worksheet, olApp As OutLook._Application
        Dim olMail As OutLook._MailItem
        Dim strSheet As String, strSheet2 As String, strKariSheet As String, strKariSheet2 As String, strErr As String
        Dim strPDFname As String, strPDFname2 As String, dblTmp As Double
        Dim intLp As Integer, intFile As Integer, intRec As Integer, intPage As Integer
        Dim dblTotal As Double, dblKin2 As Double, dblKin3 As Double, dblSyo As Double, strWork As String
        Dim blnNext As Boolean
        Dim intLine As Integer
        Dim intUriMax As Integer, intUriRec As Integer
        ' Any run-time error jumps to altErr and shows the message held in strErr at that moment.
        ' strErr is changed before risky steps so the message matches the stage that failed.
        On Error GoTo altErr
        ' The date box shows the date confirmed with Enter, which the run uses.
        txtInput2.Text = gstrDate6(mintDate)
        '
        For intLp = 0 To 3
            ' The inputs are locked for the whole run, so the range, date and closing-day filter
            ' cannot change while the passes read them.
            mctlInput(intLp).Enabled = False
            mctlInput(intLp).BackColor = mctlInput(intLp).BackColor
        Next intLp
        '
        lblHelpMsg.Text = "処理中"
        mblnStop = False
        ' This caption switches btnF1_Click from closing the form to setting mblnStop.
        btnF1.Text = "出力中止"
        btnF3.Visible = False
        btnF5.Visible = False
        rdoPrint.Enabled = False
        rdoPDF.Enabled = False
        RdoMail.Enabled = False
        pbrProg0.Visible = True
        pbrProg1.Visible = True
        pbrProg2.Visible = True
        pbrProg0.Value = 0
        pbrProg1.Value = 0
        pbrProg2.Value = 0
        btnF1.Focus()

        ' DoEvents lets the disabled controls and progress bars repaint before the file work
        ' starts.
        Application.DoEvents()
        strPDFname = ""
        strPDFname2 = ""
        strSheet2 = ""
        strKariSheet2 = ""
        '
        ' ファイルをオープン
        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        '
        ' 客数をセット
        intFile = LOF(1) / Len(gudtUTokui)
        FileClose()
        '
        ' 作業ファイルをクリエイト
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Output)
        FileClose()
        '
        ' 作業ファイルをオープン
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        ''
        ' ワーク編成をDimする
        For intLp = 0 To gcintStrucTempIndex
            gdblTmp(intLp) = 0
        Next intLp
        '
        Call gDimStruc()
        intRec = 0
        ' The loop uses `<>` against the count, so an empty customer file writes no records.
        Do While intRec <> intFile
            intRec = intRec + 1
            FilePut(2, gudtTemp, intRec)
        Loop
        FileClose()
        '
        ' 売上データを作業ファイルに転送
        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
        ' An empty sales file skips the first pass, and every work record keeps its zeroed
        ' content.
        If (LOF(1) / Len(gudtUriDen)) > 0 Then
            pbrProg0.Maximum = LOF(1) / Len(gudtUriDen)
            intRec = 0
            Do While intRec <> LOF(1) / Len(gudtUriDen)
                intRec = intRec + 1
                pbrProg0.Value = intRec
                blnNext = False
                ' strTeki is cleared before each read. Trim then lets the Right(…, 1) "*" tests
                ' below see the last non-space character.
                gudtUriDen.strTeki = ""
                FileGet(1, gudtUriDen, intRec)
                gudtUriDen.strTeki = Trim(gudtUriDen.strTeki)

                ' A line is skipped when it has no customer, has no billing customer, or is dated
                ' after mintDate. intSeikyu is used directly as the work record number.
                If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then blnNext = True
                If gudtUriDen.intHi1 > mintDate Then blnNext = True
                If Not blnNext Then
                    ' 作業ファイルを読み込む
                    FileGet(2, gudtTemp, gudtUriDen.intSeikyu) ' TMP001 読込み
                    '
                    ' ﾜｰｸｴﾘｱ(gudtTemp)に移送
                    Call gStrucDim()
                    '金額集計
                    gdblTmp(0) = 1
                    ' A negative intSyo marks a payment line. Its dblUtanka is added to slot 1 as
                    ' the amount paid, with no quantity or rounding.
                    If gudtUriDen.intSyo < 0 Then
                        gdblTmp(1) = gdblTmp(1) + gudtUriDen.dblUtanka
                    Else
                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                            ' The rounding rule used throughout: add srtHasu/10 plus 0.009 and
                            ' truncate with Fix, subtracting instead for negative amounts. With
                            ' srtHasu 5, 1234.5 becomes Fix(1235.009) = 1235 and 1234.4 becomes
                            ' 1234. With srtHasu 0, 999.99 becomes 999. A negative amount such as
                            ' -1234.5 with srtHasu 5 becomes -1235.
                            dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                        ' blnNext is reused as an "already classified" flag, so each line lands in
                        ' one slot only. The tests run in a fixed order. For example, "税込…*" goes
                        ' to slot 5, while "立替…" goes to slot 6 only if no earlier test matched.
                        blnNext = False
                        If VB.Left(gudtUriDen.strTeki, 2) = "税込" Then                       ' 当日売上
                            If VB.Right(gudtUriDen.strTeki, 1) = "*" Then
                                gdblTmp(5) = gdblTmp(5) + dblKin2                             ' 課税消費
                            Else
                                gdblTmp(4) = gdblTmp(4) + dblKin2                             ' 課税消費
                            End If
                            blnNext = True
                        End If
                        If VB.Left(gudtUriDen.strTeki, 2) = "立替" And blnNext = False Then
                            gdblTmp(6) = gdblTmp(6) + dblKin2                                 ' 非課税金額
                            blnNext = True
                        End If
                        If VB.Left(gudtUriDen.strTeki, 3) = "非課税" And blnNext = False Then
                            gdblTmp(6) = gdblTmp(6) + dblKin2                                 ' 非課税金額
                            blnNext = True
                        End If
                        If VB.Left(gudtUriDen.strTeki, 3) = "消費税" And blnNext = False Then
                            gdblTmp(9) = gdblTmp(9) + dblKin2                                 ' 消費税８％  2014/4
                            blnNext = True
                        End If
                        ' Ver1.04 通常税率に対応 2012/8/1
                        If blnNext = False Then
                            If VB.Right(gudtUriDen.strTeki, 1) = "*" Then
                                gdblTmp(3) = gdblTmp(3) + dblKin2
                            Else
                                gdblTmp(2) = gdblTmp(2) + dblKin2
                            End If
                        End If
                    End If
                    '税額集計
                    If gudtUriDen.srtGyoNo = 99 And gudtUriDen.intDenRec > 0 Then       ' 消費税行の検索
                        FileGet(5, gudtDenkei, gudtUriDen.intDenRec)
                        If VB.Right(gudtUriDen.strTeki, 1) = "*" Then
                            gdblTmp(8) = gdblTmp(8) + gudtDenkei.dblZei           '軽減税率消費税８％  2016/5/10
                        Else
                            gdblTmp(7) = gdblTmp(7) + gudtDenkei.dblZei           '消費税１０％　 2016/5/10
                        End If
                    End If
                    ' The updated slots are written back to the same work record. The next line
                    ' for this billing customer reads these totals and adds to them.
                    Call gDimStruc()
                    FilePut(2, gudtTemp, gudtUriDen.intSeikyu)
                End If

                Application.DoEvents()
                ' The stop is checked after each sale line. The jump to altErr closes all open
                ' files and leaves the work file partly filled.
                If mblnStop = True Then                           ' 印刷中止ボタンが押された場合
                    ' Excelの終了処理
                    strErr = "処理を中断しました。"
                    GoTo altErr
                End If
            Loop
        End If
        ' FileClose with no arguments closes every handle opened for this pass.
        pbrProg0.Value = pbrProg0.Maximum
        FileClose()
        ''
        ' 作業ファイルをオープン
        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(4, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        ''
        gintSortKensu = 0
        If (LOF(1) / Len(gudtTemp)) > 0 Then
            pbrProg1.Maximum = LOF(1) / Len(gudtTemp)
            intRec = 0
            Do While intRec <> LOF(1) / Len(gudtTemp)
                intRec = intRec + 1
                pbrProg1.Value = intRec
                ' 当月売上データを読み込む
                FileGet(1, gudtTemp, intRec)
                '
                ' ﾜｰｸｴﾘｱ(gudtTemp)に移送
                Call gStrucDim()
                FileGet(4, gudtUTokui, intRec)

                blnNext = False
                ' Customers with a zero previous balance and no lines in the period are not
                ' billed.
                If gudtUTokui.dblKin1 = 0 And gdblTmp(0) = 0 Then blnNext = True 'Ver1.07 2013/1/7 前回請求額0円かつ売上なしの場合は出力しない。
                ' A closing-day filter applies only when the box is not blank, and it must match
                ' the customer's strSime after trimming.
                If Trim(txtInput3.Text) <> "" And Trim(txtInput3.Text) <> Trim(gudtUTokui.strSime) Then blnNext = True
                ' The range compares Val of the codes. An empty "to" box gives 0, so only codes
                ' whose Val is 0 or less pass that test.
                If Val(gudtUTokui.strCode) < Val(txtInput0.Text) Then blnNext = True                              '得意先指定がある場合　2019/3/12
                If Val(gudtUTokui.strCode) > Val(txtInput1.Text) Then blnNext = True                              '得意先指定がある場合　2019/3/12
                '
                If gudtUTokui.intTax = 0 Then                                         ' 課税相手の場合消費税再計算
                    If gdblTmp(2) < 0 Then
                        gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 - gudtSettei.srtHasu / 10 - 0.009)
                    Else
                        gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 + gudtSettei.srtHasu / 10 + 0.009)
                    End If
                    If gdblTmp(3) < 0 Then
                        gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 - gudtSettei.srtHasu / 10 - 0.009)
                    Else
                        gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 + gudtSettei.srtHasu / 10 + 0.009)
                    End If
                End If
                '
                ' 表示する売上があるかチェック()
                dblSyo = gdblTmp(7) + gdblTmp(8) + gdblTmp(9)
                ' The balance due is the previous balance minus payments plus all sale slots and
                ' taxes. When chkPrint is checked, a balance of exactly 0 is not billed.
                dblTotal = (gudtUTokui.dblKin1 - gdblTmp(1) + gdblTmp(2) + gdblTmp(3) + gdblTmp(4) + gdblTmp(5) + gdblTmp(6) + dblSyo)
                If chkPrint.Checked = True And dblTotal = 0 Then
                    blnNext = True
                End If
                If Not blnNext Then
                    gintSortKensu = gintSortKensu + 1
                    ' The sort arrays are 1-based and grow by one per billed customer. gintJunban
                    ' keeps the work record number, and gdblHikaku keeps the numeric code as the
                    ' sort key. gcoSort is called after each addition.
                    ReDim Preserve gdblHikaku(gintSortKensu), gdblTemp(gintSortKensu), gintJuni(gintSortKensu), gintJunban(gintSortKensu)
                    gintJunban(gintSortKensu) = intRec
                    gdblHikaku(gintSortKensu) = Val(gudtUTokui.strCode)
                    ' 並べる
                    Call gcoSort()
                End If
            Loop
        End If
        ' This closes every open handle before the third pass reopens its own set.
        FileClose()
        pbrProg1.Value = pbrProg1.Maximum
        '
        ' 請求書を出力する
        If gintSortKensu > 0 Then
            ' 作業ファイルをオープン
            FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
            FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
            FileOpen(3, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
            FileOpen(4, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))
            FileOpen(5, gDbSyohin, OpenMode.Random, , , Len(gudtSyohin))
            pbrProg2.Maximum = gintSortKensu
            intRec = 0
            Do While intRec <> gintSortKensu
                intRec = intRec + 1
                pbrProg2.Value = intRec
                ' gintJuni maps output position k to an entry in gintJunban, so customers are
                ' printed in sorted order. intFile is reused as that customer's record number and
                ' also as the billing-customer key tested in the detail loop.
                intFile = gintJunban(gintJuni(intRec))
                ' 当月売上データを読み込む
                FileGet(1, gudtTemp, intFile)
                '
                ' ﾜｰｸｴﾘｱ(gudtTemp)に移送
                Call gStrucDim()
                Call gTokuiStrClear()
                FileGet(2, gudtUTokui, intFile)
                '
                ' 表示する売上があるかチェック()
                If gudtUTokui.dblKin1 <> 0 Or gdblTmp(0) > 0 Then
                    '
                    ' 消費税再計算
                    If gudtUTokui.intTax = 0 Then
                        If gdblTmp(2) < 0 Then
                            gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                        If gdblTmp(3) < 0 Then
                            gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                    End If
                    intPage = 1
                    ' dblTotal starts from the previous balance and is used only as a running sum
                    ' in print mode.
                    dblTotal = gudtUTokui.dblKin1
                    '========================================================================================
                    ' 請求書の印刷 BEGIN
                    '========================================================================================
                    strErr = "エラー"
                    '======================================================
                    ' Excel 請求書
                    '======================================================
                    ' テンプレート請求書をコピー
                    If rdoPrint.Checked = True Then
                        strSheet = gstrMfd & "請求書Tmp.xlsx"
                        strKariSheet = gstrExcelDrv & "請求書.xlsx"
                        strErr = "既にＥＸＣＥＬが起動しています。"
                        FileCopy(strSheet, strKariSheet)         ' ファイルコピー
                        '
                        xlApp = CreateObject("Excel.Application")                    ' Excel本体
                        xlBook = xlApp.Workbooks.Open(strKariSheet)                  ' ブック
                        xlSheet = xlBook.Worksheets(1)                               ' シート
                        strErr = "エラー"
                        ' Events, automatic recalculation and screen updating are turned off so
                        ' the many single-cell writes run quickly.
                        xlApp.EnableEvents = False
                        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
                        xlApp.ScreenUpdating = False
                    Else
                        ' The PDF and mail modes use two workbooks in two Excel instances: a cover
                        ' sheet in xlApp and a detail list with a running balance in xlApp2.
                        strSheet = gstrMfd & "PDF請求書表紙Tmp.xlsx"
                        strKariSheet = gstrExcelDrv & "請求書表紙.xlsx"
                        FileCopy(strSheet, strKariSheet)         ' ファイルコピー
                        '
                        xlApp = CreateObject("Excel.Application")
                        xlBook = xlApp.Workbooks.Open(strKariSheet)   ' ブック
                        xlSheet = xlBook.Worksheets(1)           ' シート
                        '
                        strSheet2 = gstrMfd & "PDF請求書明細Tmp.xlsx"
                        strKariSheet2 = gstrExcelDrv & "請求書明細.xlsx"
                        xlApp.EnableEvents = False
                        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
                        xlApp.ScreenUpdating = False
                        FileCopy(strSheet2, strKariSheet2)         ' ファイルコピー
                        'pdf出力
                        '
                        xlApp2 = CreateObject("Excel.Application")
                        xlBook2 = xlApp2.Workbooks.Open(strKariSheet2)   ' ブック
                        xlSheet2 = xlBook2.Worksheets(1)           ' シート
                        strErr = "PDF保存先フォルダを確認してください。"
                        xlApp2.EnableEvents = False
                        xlApp2.Calculation = Excel.XlCalculation.xlCalculationManual
                        xlApp2.ScreenUpdating = False
                    End If
                    xlSheet = xlBook.Worksheets(intPage)     ' シート
                    ' 処理日付( 年月日 )項目を設定する
                    xlSheet.Range("R3").Value = "'" & Trim(gudtSettei.strNa)
                    xlSheet.Range("R5").Value = "'" & Trim(gudtSettei.strJu1)
                    xlSheet.Range("R6").Value = "'" & Trim(gudtSettei.strJu2)
                    xlSheet.Range("R7").Value = "'" & Trim(gudtSettei.strTel)
                    xlSheet.Range("R8").Value = "'" & Trim(gudtSettei.strGinko)
                    '
                    xlSheet.Range("W1").Value = VB.Left(txtInput2.Text, 2)
                    xlSheet.Range("Z1").Value = Mid(txtInput2.Text, 3, 2)
                    xlSheet.Range("AB1").Value = VB.Right(txtInput2.Text, 2)
                    xlSheet.Range("B3").Value = Trim(gudtUTokui.strZip)
                    xlSheet.Range("B4").Value = "'" & Trim(gudtUTokui.strJu1)
                    xlSheet.Range("B5").Value = "'" & Trim(gudtUTokui.strJu2)
                    xlSheet.Range("B6").Value = "'" & Trim(gudtUTokui.strName) & "  様"
                    xlSheet.Range("B8").Value = "'" & Trim(gudtSettei.strInboisu)
                    '
                    dblTmp = gudtUTokui.dblKin1   ' 前回御請求額
                    ' The format "###,###" shows zero as an empty cell. Only the final total in
                    ' Z12 uses "###,##0" so that a zero total still prints as 0.
                    xlSheet.Range("B12").Value = Format(gudtUTokui.dblKin1, "###,###")
                    xlSheet.Range("F12").Value = Format(gdblTmp(1), "###,###")
                    '
                    ' 御請求額を算出する
                    gudtUTokui.dblKin1 = gudtUTokui.dblKin1 - gdblTmp(1)
                    xlSheet.Range("J12").Value = Format(gudtUTokui.dblKin1, "###,###")
                    ' 当日売上
                    dblKin3 = gdblTmp(2) + gdblTmp(4) + gdblTmp(7)
                    xlSheet.Range("N12").Value = Format(dblKin3 + gdblTmp(9), "###,###")
                    If dblKin3 < 0 Then
                        dblKin2 = Fix(dblKin3 * gudtSettei.sngTax / (gudtSettei.sngTax + 100) - gudtSettei.srtHasu / 10 - 0.009) + gdblTmp(9)
                    Else
                        dblKin2 = Fix(dblKin3 * gudtSettei.sngTax / (gudtSettei.sngTax + 100) + gudtSettei.srtHasu / 10 + 0.009) + gdblTmp(9)
                    End If
                    If dblKin2 = 0 Then
                        xlSheet.Range("N13").Value = ""
                    Else
                        xlSheet.Range("N13").Value = "'(税" & Format(dblKin2, "###,###") & ")"
                    End If
                    ' The reduced-rate column works the same way with a fixed 8/108 split. For
                    ' example, 10,800 gives 800.
                    dblKin3 = gdblTmp(3) + gdblTmp(5) + gdblTmp(8)
                    xlSheet.Range("R12").Value = Format(dblKin3, "###,###")
                    If dblKin3 < 0 Then
                        dblKin2 = Fix(dblKin3 * 8 / 108 - gudtSettei.srtHasu / 10 - 0.009)
                    Else
                        dblKin2 = Fix(dblKin3 * 8 / 108 + gudtSettei.srtHasu / 10 + 0.009)
                    End If
                    If dblKin2 = 0 Then
                        xlSheet.Range("R13").Value = ""
                    Else
                        xlSheet.Range("R13").Value = "'(税" & Format(dblKin2, "###,###") & ")"
                    End If
                    xlSheet.Range("V12").Value = Format(gdblTmp(6), "###,###")

                    '
                    ' 御請求額を算出する
                    gudtUTokui.dblKin1 = gudtUTokui.dblKin1 + gdblTmp(2) + gdblTmp(3) + gdblTmp(4) + gdblTmp(5) + gdblTmp(6) + gdblTmp(7) + gdblTmp(8) + gdblTmp(9)
                    xlSheet.Range("Z12").Value = Format(gudtUTokui.dblKin1, "###,##0")
                    '
                    ' 取引明細を印刷する(ひとつの売上データにつき１行印刷)
                    If rdoPrint.Checked = True Then ' プリンタ印刷
                        xlSheet.Range("B45").Value = Trim(gudtUTokui.strCode)
                        xlSheet.Range("D45").Value = "'" & Trim(gudtSettei.strBiko)
                        intLine = 15
                    Else
                        xlSheet.Range("B18").Value = Trim(gudtUTokui.strCode)
                        xlSheet.Range("D18").Value = "'" & Trim(gudtSettei.strBiko)
                        '
                        '請求分データの出力
                        strPDFname = Trim(lblPDF.Text) & "\" & Trim(gudtUTokui.strName) & "(" & txtInput2.Text & "請求分表紙).pdf"
                        xlBook.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, strPDFname)
                        '
                        ' 明細データの出力
                        xlSheet2.Range("A2").Value = "'" & Trim(gudtUTokui.strName) & "  様"
                        xlSheet2.Range("F2").Value = "'" & Trim(gudtSettei.strNa)
                        xlSheet2.Range("B5").Value = "'" & "前回御請求額"
                        ' dblKin1 is reset to the previous balance, so the detail sheet's F column
                        ' runs from that figure. Payment rows subtract from it and sale rows add
                        ' to it.
                        gudtUTokui.dblKin1 = dblTmp
                        xlSheet2.Range("F5").Value = Format(gudtUTokui.dblKin1, "###,##0")
                        intLine = 5
                    End If
                    '
                    ' 売上明細
                    intUriRec = 0
                    intUriMax = 0
                    ' The whole sales file is scanned again for each billed customer. Run time
                    ' therefore grows with customers multiplied by lines.
                    intUriMax = LOF(3) / Len(gudtUriDen)
                    Do While intUriRec <> intUriMax
                        intUriRec = intUriRec + 1
                        gudtUriDen.strTeki = ""
                        FileGet(3, gudtUriDen, intUriRec)
                        '
                        blnNext = False
                        ' This keeps only lines billed to this customer and dated no later than
                        ' mintDate, matching the lines totalled in the first pass.
                        If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then blnNext = True
                        If gudtUriDen.intSeikyu <> intFile Then blnNext = True
                        If Not blnNext Then
                            ' 売上データ印刷
                            If gudtUriDen.intHi1 <= mintDate Then
                                intLine = intLine + 1
                                strWork = gstrDate8(gudtUriDen.intHi1)
                                If rdoPrint.Checked = True Then ' プリンタ印刷
                                    If gudtUriDen.intSyo < 0 Then
                                        xlSheet.Range("B" & intLine).Value = "'" & strWork
                                        xlSheet.Range("F" & intLine).Value = "'" & Trim(gudtUriDen.strTeki)
                                        xlSheet.Range("U" & intLine).Value = "御入金"
                                        xlSheet.Range("Z" & intLine).Value = Format(gudtUriDen.dblUtanka, "###,##0")
                                    Else
                                        xlSheet.Range("B" & intLine).Value = "'" & strWork
                                        xlSheet.Range("F" & intLine).Value = "'" & Trim(gudtUriDen.strTeki)
                                        ' Whole numbers are shown without decimals and others with
                                        ' one decimal. For example, 3 shows as "3" and 2.5 shows
                                        ' as "2.5".
                                        If gudtUriDen.sngSuryo = Fix(gudtUriDen.sngSuryo) Then
                                            xlSheet.Range("R" & intLine).Value = Format(gudtUriDen.sngSuryo, "###,###")
                                        Else
                                            xlSheet.Range("R" & intLine).Value = Format(gudtUriDen.sngSuryo, "###,##0.0")
                                        End If
                                        If gudtUriDen.dblUtanka = Fix(gudtUriDen.dblUtanka) Then
                                            xlSheet.Range("U" & intLine).Value = Format(gudtUriDen.dblUtanka, "###,###")
                                        Else
                                            xlSheet.Range("U" & intLine).Value = Format(gudtUriDen.dblUtanka, "###,##0.0")
                                        End If
                                        ' The line amount uses the same rounding as the first
                                        ' pass, so the printed amounts add up to the totalled
                                        ' slots.
                                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                                            dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                                        Else
                                            dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                                        End If
                                        '
                                        dblTotal = dblTotal + dblKin2
                                        xlSheet.Range("Z" & intLine).Value = Format(dblKin2, "###,###")
                                    End If
                                    ' 1ページのローリングか行数チェック
                                    If intPage = 1 And intLine >= 41 Or intLine > 43 Then
                                        Call mPriNewPage(intLine, intPage, xlBook, xlSheet)
                                    End If
                                Else                                                         ' PDF出力
                                    ' Each detail row ends with the running balance in column F,
                                    ' computed after that row's payment or sale.
                                    xlSheet2.Range("A" & intLine).Value = "'" & strWork
                                    If gudtUriDen.intSyo < 0 Then
                                        xlSheet2.Range("B" & intLine).Value = "'" & Trim(gudtUriDen.strTeki)
                                        xlSheet2.Range("D" & intLine).Value = "御入金"
                                        xlSheet2.Range("E" & intLine).Value = Format(gudtUriDen.dblUtanka, "###,##0")
                                        gudtUTokui.dblKin1 = gudtUTokui.dblKin1 - gudtUriDen.dblUtanka  '前回金額の計算 Ver1.07 2013/1/7 
                                    Else
                                        xlSheet2.Range("B" & intLine).Value = "'" & Trim(gudtUriDen.strTeki)
                                        If gudtUriDen.sngSuryo = Fix(gudtUriDen.sngSuryo) Then
                                            xlSheet2.Range("C" & intLine).Value = Format(gudtUriDen.sngSuryo, "###,###")
                                        Else
                                            xlSheet2.Range("C" & intLine).Value = Format(gudtUriDen.sngSuryo, "###,##0.0")
                                        End If
                                        If gudtUriDen.dblUtanka = Fix(gudtUriDen.dblUtanka) Then
                                            xlSheet2.Range("D" & intLine).Value = Format(gudtUriDen.dblUtanka, "###,###")
                                        Else
                                            xlSheet2.Range("D" & intLine).Value = Format(gudtUriDen.dblUtanka, "###,##0.0")
                                        End If
                                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                                            dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                                        Else
                                            dblKin2 = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                                        End If
                                        '
                                        xlSheet2.Range("E" & intLine).Value = Format(dblKin2, "###,###")
                                        gudtUTokui.dblKin1 = gudtUTokui.dblKin1 + dblKin2
                                    End If
                                    xlSheet2.Range("F" & intLine).Value = Format(gudtUTokui.dblKin1, "###,##0")
                                End If
                            End If
                        End If
                        '
                        Application.DoEvents()
                        If mblnStop = True Then                           ' 印刷中止ボタンが押された場合
                            ' Excelの終了処理
                            strErr = "処理を中断しました。"
                            GoTo altErr
                        End If
                    Loop
                    '
                    ' 消費税
                    If rdoPrint.Checked = True Then ' プリンタ印刷
                        ' In print mode, the separately computed taxes 7 and 8 get their own rows
                        ' and are added to dblTotal. Tax-included slots 4 and 5 show only the
                        ' included tax in parentheses, and slot 6 is shown as an amount. Each
                        ' added row repeats the page-break test.
                        If gdblTmp(2) <> 0 Then
                            intLine = intLine + 1
                            xlSheet.Range("F" & intLine).Value = "'外税消費税" & gudtSettei.sngTax & "%(対象金額" & Format(gdblTmp(2), "###,###") & ")"
                            dblTotal = dblTotal + gdblTmp(7)
                            xlSheet.Range("Z" & intLine).Value = Format(gdblTmp(7), "###,###")
                            '
                            ' 1ページのローリングか行数チェック
                            If intPage = 1 And intLine >= 41 Or intLine > 43 Then
                                Call mPriNewPage(intLine, intPage, xlBook, xlSheet)
                            End If
                        End If
                        If gdblTmp(3) <> 0 Then
                            intLine = intLine + 1
                            xlSheet.Range("F" & intLine).Value = "'外税消費税 8%(対象金額" & Format(gdblTmp(3), "###,###") & ")"
                            dblTotal = dblTotal + gdblTmp(8)
                            xlSheet.Range("Z" & intLine).Value = Format(gdblTmp(8), "###,###")
                            '
                            ' 1ページのローリングか行数チェック
                            If intPage = 1 And intLine >= 41 Or intLine > 43 Then
                                Call mPriNewPage(intLine, intPage, xlBook, xlSheet)
                            End If
                        End If
                        If gdblTmp(4) <> 0 Then
                            intLine = intLine + 1
                            xlSheet.Range("F" & intLine).Value = "'税込売上額" & gudtSettei.sngTax & "%（対象金額" & Format(gdblTmp(4), "###,###") & ")"
                            If gdblTmp(4) < 0 Then
                                dblKin2 = Fix(gdblTmp(4) * gudtSettei.sngTax / (gudtSettei.sngTax + 100) - gudtSettei.srtHasu / 10 - 0.009)
                            Else
                                dblKin2 = Fix(gdblTmp(4) * gudtSettei.sngTax / (gudtSettei.sngTax + 100) + gudtSettei.srtHasu / 10 + 0.009)
                            End If
                            If dblKin2 = 0 Then
                                xlSheet.Range("Z" & intLine).Value = ""
                            Else
                                xlSheet.Range("Z" & intLine).Value = "'(税" & Format(dblKin2, "###,###") & ")"
                            End If
                            '
                            ' 1ページのローリングか行数チェック
                            If intPage = 1 And intLine >= 41 Or intLine > 43 Then
                                Call mPriNewPage(intLine, intPage, xlBook, xlSheet)
                            End If
                        End If
                        If gdblTmp(5) <> 0 Then
                            intLine = intLine + 1
                            xlSheet.Range("F" & intLine).Value = "'税込売上額8%（対象金額" & Format(gdblTmp(5), "###,###") & ")"
                            If gdblTmp(5) < 0 Then
                                dblKin2 = Fix(gdblTmp(5) * 8 / 108 - gudtSettei.srtHasu / 10 - 0.009)
                            Else
                                dblKin2 = Fix(gdblTmp(5) * 8 / 108 + gudtSettei.srtHasu / 10 + 0.009)
                            End If
                            If dblKin2 = 0 Then
                                xlSheet.Range("Z" & intLine).Value = ""
                            Else
                                xlSheet.Range("Z" & intLine).Value = "'(税" & Format(dblKin2, "###,###") & ")"
                            End If
                            '
                            ' 1ページのローリングか行数チェック
                            If intPage = 1 And intLine >= 41 Or intLine > 43 Then
                                Call mPriNewPage(intLine, intPage, xlBook, xlSheet)
                            End If
                        End If
                        If gdblTmp(6) <> 0 Then
                            intLine = intLine + 1
                            xlSheet.Range("F" & intLine).Value = "'立替等"
                            xlSheet.Range("Z" & intLine).Value = Format(gdblTmp(6), "###,###")
                            '
                            ' 1ページのローリングか行数チェック
                            If intPage = 1 And intLine >= 41 Or intLine > 43 Then
                                Call mPriNewPage(intLine, intPage, xlBook, xlSheet)
                            End If
                        End If

                        ' 1ページのローリングか行数チェック
                        If intPage = 1 Or intLine > 7 And intPage >= 2 Then
                            xlSheet.PrintOut(Copies:=1, Collate:=True)
                        End If

                    Else
                        ' On the detail sheet, only taxes 7 and 8 are added to the running
                        ' balance. The amounts of slots 4, 5 and 6 were already added row by row
                        ' in the detail loop.
                        If gdblTmp(2) <> 0 Then
                            intLine = intLine + 1
                            xlSheet2.Range("B" & intLine).Value = "'外税消費税" & Trim(gudtSettei.sngTax) & "%(対象金額" & Format(gdblTmp(2), "###,###") & ")"
                            xlSheet2.Range("E" & intLine).Value = Format(gdblTmp(7), "###,###")
                            gudtUTokui.dblKin1 = gudtUTokui.dblKin1 + gdblTmp(7)      '前回金額の計算 Ver1.07 2013/1/7 消費税１０％用
                            xlSheet2.Range("F" & intLine).Value = Format(gudtUTokui.dblKin1, "###,##0")
                        End If
                        If gdblTmp(3) <> 0 Then
                            intLine = intLine + 1
                            xlSheet2.Range("B" & intLine).Value = "'外税消費税 8%(対象金額" & Format(gdblTmp(3), "###,###") & ")"
                            xlSheet2.Range("E" & intLine).Value = Format(gdblTmp(8), "###,###")
                            gudtUTokui.dblKin1 = gudtUTokui.dblKin1 + gdblTmp(8)      '前回金額の計算 Ver1.07 2013/1/7 軽減消費税用
                            xlSheet2.Range("F" & intLine).Value = Format(gudtUTokui.dblKin1, "###,##0")
                        End If
                        If gdblTmp(4) <> 0 Then
                            intLine = intLine + 1
                            xlSheet2.Range("B" & intLine).Value = "'税込売上額" & gudtSettei.sngTax & "%（対象金額" & Format(gdblTmp(4), "###,###") & ")"
                            If gdblTmp(4) < 0 Then
                                dblKin2 = Fix(gdblTmp(4) * gudtSettei.sngTax / (gudtSettei.sngTax + 100) - gudtSettei.srtHasu / 10 - 0.009)
                            Else
                                dblKin2 = Fix(gdblTmp(4) * gudtSettei.sngTax / (gudtSettei.sngTax + 100) + gudtSettei.srtHasu / 10 + 0.009)
                            End If
                            If dblKin2 = 0 Then
                                xlSheet2.Range("E" & intLine).Value = ""
                            Else
                                xlSheet2.Range("E" & intLine).Value = "'(税" & Format(dblKin2, "###,###") & ")"
                            End If
                        End If
                        If gdblTmp(5) <> 0 Then
                            intLine = intLine + 1
                            xlSheet2.Range("B" & intLine).Value = "'税込売上額8%（対象金額" & Format(gdblTmp(5), "###,###") & ")"
                            If gdblTmp(5) < 0 Then
                                dblKin2 = Fix(gdblTmp(5) * 8 / 108 - gudtSettei.srtHasu / 10 - 0.009)
                            Else
                                dblKin2 = Fix(gdblTmp(5) * 8 / 108 + gudtSettei.srtHasu / 10 + 0.009)
                            End If
                            If dblKin2 = 0 Then
                                xlSheet2.Range("E" & intLine).Value = ""
                            Else
                                xlSheet2.Range("E" & intLine).Value = "'(税" & Format(dblKin2, "###,###") & ")"
                            End If
                        End If
                        If gdblTmp(6) <> 0 Then
                            intLine = intLine + 1
                            xlSheet2.Range("B" & intLine).Value = "'立替等"
                            xlSheet2.Range("E" & intLine).Value = Format(gdblTmp(6), "###,###")
                        End If

                        ' Borders go around rows 4 to the last written row. The selection is made
                        ' on the sheet so that xlApp2.Selection refers to it.
                        xlSheet2.Range("A4" & ":" & "F" & intLine).Select()
                        With xlApp2.Selection
                            .Borders(gcxlEdgeLeft).Weight = gcxlThin
                            .Borders(gcxlEdgeTop).Weight = gcxlThin
                            .Borders(gcxlEdgeBottom).Weight = gcxlThin
                            .Borders(gcxlEdgeRight).Weight = gcxlThin
                            .Borders(gcxlInsideVertical).Weight = gcxlThin
                            .Borders(gcxlInsideHorizontal).Weight = gcxlHairline
                        End With
                        ' Each footer line is placed relative to the last detail row: the note one
                        ' row down, the total two rows further, and the bank text two rows after
                        ' that.
                        intLine = intLine + 1
                        xlSheet2.Range("B" & intLine).Value = "*の付いている品名は軽減税率対象商品です。"
                        intLine = intLine + 2
                        xlSheet2.Range("B" & intLine).Value = "【御請求金額：" & Format(gudtUTokui.dblKin1, "###,##0円") & "】"
                        intLine = intLine + 2
                        xlSheet2.Range("B" & intLine).Value = Trim(gudtSettei.strGinko)
                        '請求分明細データの出力
                        strPDFname2 = Trim(lblPDF.Text) & "\" & Trim(gudtUTokui.strName) & "(" & txtInput2.Text & "請求分明細).pdf"
                        xlBook2.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, strPDFname2)

                        '請求書PDF版をメールに添付し、メールソフトに送信
                        If RdoMail.Checked = True Then
                            strWork = Trim(gudtUTokui.strMailAdress)
                            If strWork <> "" Then
                                olApp = CreateObject("Outlook.Application")
                                olMail = olApp.CreateItem(OutLook.OlItemType.olMailItem)
                                olMail.To = strWork
                                olMail.Subject = "御請求書" & txtInput2.Text
                                strWork = Trim(gudtUTokui.strName) & " 様" & vbCr
                                strWork = strWork & "いつもお世話様です。" & vbCr
                                strWork = strWork & "請求書を添付しました。" & vbCr
                                strWork = strWork & "ご査収の程、よろしくお願い致します。" & vbCr
                                strWork = strWork & Trim(gudtSettei.strNa) & vbCr
                                strWork = strWork & Trim(gudtSettei.strJu1) & vbCr
                                strWork = strWork & Trim(gudtSettei.strJu2) & vbCr
                                olMail.Body = strWork
                                olMail.Attachments.Add(strPDFname)
                                olMail.Attachments.Add(strPDFname2)
                                olMail.Send()         ' 送信メール 
                                olApp = Nothing
                                olMail = Nothing
                            End If
                        End If
                        '
                        '以下明細行削除
                        xlSheet2.Range("5" & ":" & intLine).Delete()
                    End If
                    ' DisplayAlerts is turned off before Close. Excel is quit after each customer,
                    ' so every customer's output starts and ends a separate Excel instance.
                    xlApp.DisplayAlerts = False
                    xlBook.Close()
                    xlApp.Application.Quit()
                    xlApp = Nothing
                    xlBook = Nothing
                    xlSheet = Nothing
                    '
                    If rdoPrint.Checked = False Then
                        xlApp2.DisplayAlerts = False
                        xlBook2.Close()
                        xlApp2.Application.Quit()
                        xlApp2 = Nothing
                        xlBook2 = Nothing
                        xlSheet2 = Nothing
                    End If
                End If
            Loop
            FileClose()
        End If
        '============================================================================================================
        '============================================================================================================
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        rdoPrint.Enabled = True
        rdoPDF.Enabled = True
        RdoMail.Enabled = True
        '
        For intLp = 0 To 3
            mctlInput(intLp).Enabled = True
        Next intLp
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()
        ' Exit Sub keeps a finished run from falling through into the error handler below.
        Exit Sub
' Reached from the stop checks in the loops and on any run-time error. FileClose with no arguments
' closes every open file number; the workbooks of the customer being printed are closed.
altErr:
        FileClose()
        MsgBox(strErr, MsgBoxStyle.Critical)
        If xlBook IsNot Nothing Then
            xlApp.DisplayAlerts = False
            xlBook.Close()
            xlApp.Application.Quit()
            xlBook = Nothing
            xlSheet = Nothing
            xlApp = Nothing
            ' The detail workbook is checked only inside the branch for the cover workbook,
            ' because both are opened together in PDF and mail modes.
            If xlBook2 IsNot Nothing Then
                xlApp2.DisplayAlerts = False
                xlBook2.Close()
                xlApp2.Application.Quit()
                xlApp2 = Nothing
                xlBook2 = Nothing
                xlSheet2 = Nothing
            End If
        End If
        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        rdoPrint.Enabled = True
        rdoPDF.Enabled = True
        RdoMail.Enabled = True
        For intLp = 0 To 3
            mctlInput(intLp).Enabled = True
        Next intLp
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()
    End Sub
    ''' <summary>
    ''' ByRef lets the caller see the new page number, the new sheet and the reset row. The current
    ''' sheet gets its page number and is printed, and then the next worksheet becomes current. That
    ''' sheet is copied after itself before its header is filled, so a clean copy remains for the
    ''' next page break. The template must hold a worksheet at each page index reached.
    ''' </summary>
    Private Sub mPriNewPage(ByRef intLp As Integer, ByRef intPage As Integer, ByRef xlBook As Excel.Workbook, ByRef xlSheet As Excel.Worksheet)
        xlSheet.Range("AC2").Value = "P." & intPage
        xlSheet.PrintOut(Copies:=1, Collate:=True)
        intPage = intPage + 1
        ' 新しいシートのコピーを作成する 
        xlSheet = xlBook.Worksheets(intPage)
        xlSheet.Copy(After:=xlSheet)
        ' 処理日付( 年月日 )項目を設定する
        xlSheet.Range("R4").Value = "'" & Trim(gudtSettei.strNa)
        xlSheet.Range("W1").Value = VB.Left(txtInput2.Text, 2)
        xlSheet.Range("Z1").Value = Mid(txtInput2.Text, 3, 2)
        xlSheet.Range("AB1").Value = VB.Right(txtInput2.Text, 2)
        xlSheet.Range("B4").Value = "'" & Trim(gudtUTokui.strName) & "  様"
        ' The row is set to 7 so the next detail row on the continuation page is row 8.
        intLp = 7
    End Sub

    Private Sub rdoPrint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoPrint.CheckedChanged
        txtInput0.Focus()
    End Sub
    Private Sub rdoPDF_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rdoPDF.MouseUp
        ' The folder dialog opens on mouse release only, so choosing this option with the keyboard
        ' keeps the previous folder.
        Dim dialog As New System.Windows.Forms.FolderBrowserDialog

        '初期選択するパスをセット
        dialog.SelectedPath = "c:\"

        dialog.ShowNewFolderButton = False

        '説明文の指定
        dialog.Description = "ＰＤＦを出力するフォルダを選択して下さい。"

        'ダイアログを表示する
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblPDF.Text = dialog.SelectedPath

        End If
        ' Three characters or fewer rules out an empty label and a bare drive root such as "c:\".
        ' Printing is then selected again. Cancelling the dialog keeps whatever folder lblPDF
        ' already showed.
        If (VB.Len(lblPDF.Text) <= 3) Then
            MsgBox("出力先として無効なフォルダです。")
            rdoPrint.Checked = True
        End If
        txtInput0.Focus()

    End Sub

    ''' <summary>
    ''' Mail mode exports the same PDFs as PDF mode, so it asks for the same output folder and
    ''' applies the same three-character check.
    ''' </summary>
    Private Sub RdoMail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RdoMail.MouseUp
        Dim dialog As New System.Windows.Forms.FolderBrowserDialog

        '初期選択するパスをセット
        dialog.SelectedPath = "c:\"

        dialog.ShowNewFolderButton = False

        '説明文の指定
        dialog.Description = "ＰＤＦを出力するフォルダを選択して下さい。"

        'ダイアログを表示する
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblPDF.Text = dialog.SelectedPath

        End If
        If (VB.Len(lblPDF.Text) <= 3) Then
            MsgBox("出力先として無効なフォルダです。")
            rdoPrint.Checked = True
        End If
        txtInput0.Focus()

    End Sub
End Class
