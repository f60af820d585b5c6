Option Explicit On
Public Class frmKousin02
    ' --------------------------------------------------
    ' 　プロジェクト名   ： 売上請求/得意先台帳更新
    ' 　クラス名         ： frmKousin02.frm
    ' 　クラス概要       ： 得意先台帳更新処理クラス
    ' 
    ' 　修正履歴         ： Ver1.00 （2008.09.xx) 新規作成
    '　　   　           ：  
    ' --------------------------------------------------
    Private mctlControl As Control, mctlInput(0) As TextBox      ' (prop given) プロジェクトフォーム名
    Private mstrChangeInput As String                           ' (prop) nul
    Private mblnChangeInput As Boolean                          ' (prop) nul
    Private mintDate As Integer

    Private Sub frmKousin02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intI As Integer
        ' --------------------------------------------------
        ' 　処 理 概 要   : フォームロード処理
        ' 　関 数 定 義   : Private Sub frmKousin02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 　戻    り    値: なし
        ' 　機 能 詳 細   : フォームロード時の初期化処理
        ' 　備        考  :
        ' 　　   　      ：
        ' --------------------------------------------------
        For intI = 0 To 0
            mctlInput(intI) = New TextBox
        Next intI

        mctlInput(0) = txtInput0                            ' 更新日付

        For intI = 0 To 0
            AddHandler mctlInput(intI).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(intI).KeyDown, AddressOf mctlInput_KeyDown
        Next intI

        ' Shows the date saved by the previous update.
        lblKosinHi.Text = gudtSettei.strUKhi2

    End Sub

    Private Sub frmKousin02_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' --------------------------------------------------
        ' 　処 理 概 要   :フォーカス取得　
        ' 　関 数 定 義   : mctlInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' 　戻    り    値:
        ' 　機 能 詳 細   :
        ' 　備        考  :
        ' 　　   　      ：
        ' --------------------------------------------------
        Dim intI As Integer

        lblHelpMsg.Text = "更新日付を入力して下さい。"
        With mctlInput(intI)
            .SelectAll()
        End With
    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' --------------------------------------------------
        ' 　処 理 概 要   : KEY DOWN EVENT処理
        ' 　関 数 定 義   : Private Sub mctlInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' 　戻    り    値:
        ' 　機 能 詳 細   :
        ' 　備        考  :
        ' 　　   　      ：
        ' --------------------------------------------------
        If e.KeyCode = Keys.Enter Then
            Select Case Me.ActiveControl.Name
                Case "txtInput0"                                    ' 日付（更新日付）
                    ' gintDate6 returns 0 for input it rejects. The date accepted before is then
                    ' dropped and F3 hidden, so no update runs with a date the box no longer shows.
                    If gintDate6(txtInput0.Text) = 0 Then mintDate = 0 : btnF3.Visible = False : Exit Sub
                    ' INPUT VALUE CHECK
                    mintDate = gintDate6(txtInput0.Text)
                    txtInput0.Text = gstrDate6(mintDate)
            End Select
            mblnChangeInput = True
            ' F3 is shown only after a date has been accepted. The form's F3 key handler acts only
            ' while the button is visible.
            If mintDate > 0 Then
                btnF3.Visible = True
            Else
                btnF3.Visible = False
            End If
        End If

        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            ' Escape clears whichever text box has focus, and with it the accepted date.
            If e.KeyCode = Keys.Escape Then Me.ActiveControl.Text = "" : mintDate = 0 : btnF3.Visible = False
        Else
        End If
    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' --------------------------------------------------
        ' 　処 理 概 要   : 終了処理
        ' 　関 数 定 義   : btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ' 　戻    り    値: なし
        ' 　機 能 詳 細   : フォームを閉じ、フォーム変数もクリアする
        ' 　備        考  :
        ' 　　   　      ：
        ' --------------------------------------------------
        Me.Close()
    End Sub

    Private Sub frmKousin02_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' --------------------------------------------------
        ' 　処 理 概 要   : キー押下処理
        ' 　関 数 定 義   : Private Sub frmKousin02_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' 　戻    り    値: なし
        ' 　機 能 詳 細   : F1押下の場合は、終了処理を実行する。
        ' 　備        考  :
        ' 　　   　      ：
        ' --------------------------------------------------
        If e.KeyCode = Keys.F1 Then btnF1.Focus() : btnF1_Click(sender, e)
        If btnF3.Visible Then
            If e.KeyCode = Keys.F3 Then btnF3.Focus() : btnF3_Click(sender, e)
        End If
    End Sub

    Private Sub frmKousin02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' With KeyPreview on, marking Enter as handled keeps the character from reaching the text
        ' box.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' --------------------------------------------------
        ' 　処 理 概 要   : 
        ' 　関 数 定 義   : Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' 　戻    り    値: なし
        ' 　機 能 詳 細   :
        ' 　備        考  :
        ' 　　   　      ：
        ' --------------------------------------------------

        If (TypeOf mctlControl Is System.Windows.Forms.TextBox) Then
            If Not mblnChangeInput Then
                mctlControl.Text = mstrChangeInput
            End If
        End If

        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False

    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' --------------------------------------------------
        ' 　処 理 概 要   : 更新実行の場合
        ' 　関 数 定 義   : Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' 　戻    り    値: なし
        ' 　機 能 詳 細   :
        ' 　備        考  :
        ' 　　   　      ：
        ' --------------------------------------------------
        Dim intCnt As Integer, lngCnt As Integer, dblKingaku As Double
        Dim blnFlg As Boolean
        Dim intTmpIdx As Integer
        Dim intDCnt As Integer

        ' Cancel closes the screen without touching any file.
        If MsgBox("更新実行！！  再度確認して下さい。", MsgBoxStyle.OkCancel, "更新確認") = MsgBoxResult.Cancel Then
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        lblHelpMsg.Text = "処理中"
        btnF1.Visible = False
        btnF3.Visible = False
        pbrProg0.Visible = True
        pbrProg1.Visible = True
        pbrProg2.Visible = True
        pbrProg3.Visible = True
        ' DoEvents lets the hidden buttons and the progress bars repaint before the long file work
        ' begins.
        My.Application.DoEvents()

        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        ' This is the customer record count. It sizes the temp file so there is one temp record
        ' per customer.
        intDCnt = LOF(1) / Len(gudtUTokui)
        FileClose()
        ' Opening for Output empties the file, so no records from an earlier run remain past
        ' intDCnt.
        FileOpen(2, gDbTmp001 & "tmp", OpenMode.Output)
        FileClose()

        FileOpen(2, gDbTmp001 & "tmp", OpenMode.Random, , , Len(gudtTemp))
        ' gdblTmp is zeroed before gDimStruc, so every temp record written below starts from the
        ' same values.
        For intTmpIdx = 0 To gcintStrucTempIndex
            gdblTmp(intTmpIdx) = 0
        Next
        gDimStruc()                                     ' 変数初期化
        lngCnt = 0
        Do Until lngCnt = intDCnt
            lngCnt = lngCnt + 1
            FilePut(2, gudtTemp, lngCnt)
        Loop
        FileClose()

        FileOpen(3, gDbUriDen & "BAK", OpenMode.Output)
        FileClose()

        FileOpen(1, gDbUriDen & "NEN", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(2, gDbTmp001 & "tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(3, gDbUriDen & "BAK", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(4, gDbTmp002 & "tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))          '計／請求データ
        If LOF(1) / Len(gudtUriDen) > 0 Then
            pbrProg0.Maximum = LOF(1) / Len(gudtUriDen)
            lngCnt = 0
            Do Until lngCnt = LOF(1) / Len(gudtUriDen)
                lngCnt = lngCnt + 1
                pbrProg0.Value = lngCnt

                gudtUriDen.strTeki = ""                     ' 摘要
                FileGet(1, gudtUriDen, lngCnt)
                ' Every record is copied to BAK unchanged and at the same position before any
                ' filtering. BAK is the only source when NEN is rebuilt below.
                FilePut(3, gudtUriDen, lngCnt)

                ' A sale is backed out only when it has a customer code, a billing number, and a
                ' date after mintDate. All other sales stay in the balance.
                blnFlg = False
                If gudtUriDen.intTokui = 0 Then blnFlg = True               ' 得意先コード
                If gudtUriDen.intSeikyu = 0 Then blnFlg = True               ' 請求№
                If gudtUriDen.intHi1 <= mintDate Then blnFlg = True
                If blnFlg = False Then

                    If gudtUriDen.intSeikyu > 0 Then
                        ' intSeikyu is used directly as the temp record number, so it must fall
                        ' within 1 to the customer record count written above.
                        FileGet(2, gudtTemp, gudtUriDen.intSeikyu)           ' 請求№の値から、TEMPデータを読込む
                        gStrucDim()
                        gdblTmp(10) = 1
                        ' When intSyo is negative, the unit price itself is the amount, and it is
                        ' added rather than subtracted.
                        If gudtUriDen.intSyo < 0 Then
                            gdblTmp(1) = gdblTmp(1) + gudtUriDen.dblUtanka
                        Else
                            ' The amount is rounded away from zero: Fix is applied after adding
                            ' srtHasu/10 plus 0.009 in the sign's direction. With srtHasu 5, 3 x
                            ' 100.5 gives 302 and -3 x 100.5 gives -302. With srtHasu 0, both
                            ' truncate to 301 and -301. The 0.009 lets a product such as 301.9999
                            ' still reach 302.
                            If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                                dblKingaku = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)      ' 読込んだデータの
                            Else
                                dblKingaku = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)      ' 読込んだデータの
                            End If
                            ' Subtracting here makes the running total negative for ordinary
                            ' sales.
                            gdblTmp(1) = gdblTmp(1) - dblKingaku                    '   当月請求額を計算する
                        End If
                        gDimStruc()
                        FilePut(2, gudtTemp, gudtUriDen.intSeikyu)
                    End If

                End If
            Loop
        End If
        FileClose()

        pbrProg0.Value = pbrProg0.Maximum

        FileOpen(1, gDbTmp001 & "tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(4, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))

        If LOF(1) / Len(gudtTemp) > 0 Then
            pbrProg1.Maximum = LOF(1) / Len(gudtTemp)
            lngCnt = 0
            Do Until lngCnt = LOF(1) / Len(gudtTemp)
                lngCnt = lngCnt + 1
                pbrProg1.Value = lngCnt
                FileGet(1, gudtTemp, lngCnt)
                gStrucDim()
                FileGet(4, gudtUTokui, lngCnt)
                ' Temp record N must belong to customer record N, because the amount read from
                ' temp record N is applied to ledger record N. gdblTmp(1) holds the negated total
                ' of later sales, so dblKin2 ends up as dblKin1 minus those sales.
                gudtUTokui.dblKin2 = gudtUTokui.dblKin1 + gdblTmp(1)
                FilePut(4, gudtUTokui, lngCnt)
            Loop
        End If
        FileClose()

        pbrProg2.Value = pbrProg2.Maximum

        ' Opening for Output empties NEN. This is only safe because the earlier pass copied every
        ' record into BAK.
        FileOpen(2, gDbUriDen & "NEN", OpenMode.Output)
        FileClose()

        FileOpen(1, gDbUriDen & "BAK", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(2, gDbUriDen & "NEN", OpenMode.Random, , , Len(gudtUriDen))
        If LOF(1) / Len(gudtUriDen) > 0 Then
            pbrProg3.Maximum = LOF(1) / Len(gudtUriDen)
            lngCnt = 0
            Do Until lngCnt = LOF(1) / Len(gudtUriDen)
                pbrProg3.Value = lngCnt
                lngCnt = lngCnt + 1
                gudtUriDen.strTeki = ""                     ' 摘要
                FileGet(1, gudtUriDen, lngCnt)
                '   データの内容が請求された伝票であれば、その伝票を新年度ファイルに書込む
                If gudtUriDen.intTokui > 0 And gudtUriDen.intSeikyu > 0 Then
                    If gudtUriDen.intHi1 > mintDate Then
                        ' Each kept record is appended after the current last record of NEN.
                        intCnt = LOF(2) / Len(gudtUriDen) + 1
                        FilePut(2, gudtUriDen, intCnt)
                    Else
                    End If
                End If
            Loop
        End If
        FileClose()

        ' The date saved is the one the update ran with, in the form gstrDate6 shows it.
        gudtSettei.strUKhi2 = gstrDate6(mintDate)

        FileOpen(14, gDbSettei, OpenMode.Random, , , Len(gudtSettei))       ' 設定マスター
        ' The settings master holds a single record at position 1.
        FilePut(14, gudtSettei, 1)                          ' 設定データセット
        FileClose()

        lblHelpMsg.Text = "処理終了"

        My.Application.DoEvents()
        MsgBox("正常に更新されました。", , "確認")

        Me.Close()
        Me.Dispose()

    End Sub

End Class
