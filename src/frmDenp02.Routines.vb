' Shared routines of the payment entry form: saving entered lines, totalling amounts, clearing
' line data, advancing to the next line or page, and reverting unconfirmed input on focus changes.
' Line data sit in arrays indexed from 1, while the screen shows ten rows. mintNo is the current
' line, mintRow its screen row 0 to 9, and mintMaxNo the number of lines in use. mResetGotFocus
' keeps the previous text box, its text on arrival and a confirmed flag, which the KeyDown
' handlers set on Enter. mAutoPageChk and mChangePage adjust the position and redraw through
' mSetTextData.
Partial Public Class frmDenp02
    '
    '名称：反転処理
    '機能：アクティブなコントロールの表示を再設定する
    '
    Private Sub mTextRev()
        Dim strWk As String

        strWk = Me.ActiveControl.Text
        Me.ActiveControl.Text = ""
        Me.ActiveControl.Text = strWk
        ' Emptying the digit buffer makes the next amount digit start a new number instead of
        ' extending earlier digits.
        mstrSuji = ""
    End Sub
    '
    '伝票入力した後のデータをファイルに保存する
    Private Sub mSaveDenpyoData()

        Dim i As Integer
        Dim intPos As Integer
        Dim blnRec As Boolean

        ' 伝票データをオープンする
        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))

        gudtUriDen.srtGyoNo = 0

        ' Processing date as an eight-digit year-month-day number, the same for every record of
        ' this save.
        gudtUriDen.intHi3 = Val(Format(Date.Today, "yyyyMMdd")) '処理日付
        gudtUriDen.intDenRec = 0   '伝票登録修正フラグ
        gudtUriDen.srtGyoNo = 0       '行№
        gudtUriDen.intTantou = 0

        ' A line is written only when customer, category, amount and summary are all non-empty, so
        ' the blank last line and any line with amount 0 are skipped.
        For i = 1 To mintMaxNo
            blnRec = False
            If mintTokui(i) = 0 Then blnRec = True
            If msrtKubun(i) = 0 Then blnRec = True
            If mdblKin(i) = 0 Then blnRec = True
            If Trim(mstrTeki(i)) = "" Then blnRec = True

            If blnRec = False Then   'データ全てがある時セーブ
                gudtUriDen.intHi1 = gintDate6(mstrDate(i))    '伝票日付
                gudtUriDen.intHi2 = gudtUriDen.intHi1    '売上日付
                gudtUriDen.intTokui = mintTokui(i)   '得意先コード
                gudtUriDen.intSeikyu = mintTokui(i)  '請求先コード
                ' The category is stored negated, e.g. 3 is written as -3.
                gudtUriDen.intSyo = 0 - msrtKubun(i)    '品名(入金区分)
                gudtUriDen.strTeki = mstrTeki(i)        '摘要
                gudtUriDen.sngSuryo = 1                '数量
                gudtUriDen.dblUtanka = mdblKin(i)           '単価(金額)

                ' Appends after the existing records: with 40 records in the file, LOF divided by
                ' the record length is 40 and the new record goes to 41.
                intPos = LOF(1) / Len(gudtUriDen) + 1    ' レコードの格納Ｎｏ．

                FilePut(1, gudtUriDen, intPos)
            End If

        Next

        FileClose()
    End Sub
    '
    ' 機能：金額合計処理
    ' 戻値：なし
    '
    Private Sub mKingakuKei()
        Dim intLine As Integer              '行№
        Dim dblGoukei As Double = 0           '金額合計

        ' Adds every slot up to mcintMaxNo, not only the lines in use, so unused slots must stay
        ' 0.
        For intLine = 1 To mcintMaxNo       '金額を加算する(最大行数ループ)
            dblGoukei = dblGoukei + mdblKin(intLine)
        Next

        lblTotal.Text = Format(dblGoukei, "###,##0")
    End Sub

    '
    ' 名称：変数クリア処理
    ' 機能：変数を初期化
    '
    Private Sub mClearVarName()

        '変数初期化
        ReDim mstrDate(mcintMaxNo)     '入金日付(配列)
        ReDim mstrTokui(mcintMaxNo)
        ReDim mstrTokuiNa(mcintMaxNo)
        ReDim mintTokui(mcintMaxNo)
        ReDim msrtKubun(mcintMaxNo)
        ReDim mstrTeki(mcintMaxNo)
        ReDim mdblKin(mcintMaxNo)

        For i As Integer = 0 To 9
            mctlDate(i).Text = ""
            mctlTokui(i).Text = ""
            mctlTokui_lbl(i).Text = ""
            mctlKubun(i).Text = ""
            mctlTeki(i).Text = ""
            mctlKin(i).Text = ""
        Next
        lblTotal.Text = ""
    End Sub


    '
    ' 名称：自動ページチェック処理
    ' 機能：１行分入力したか判定する
    '
    Private Sub mAutoPageChk()

        ' When the current line is the last in use, the count grows with it: mintNo 3, mintMaxNo 3
        ' and mintRow 2 become 4, 4 and 3. At line mcintMaxNo nothing moves.
        If mintNo < mcintMaxNo Then  '現在№がm_MaxNoより小さい時
            If mintMaxNo = mintNo Then
                mintMaxNo = mintMaxNo + 1
            End If
            mintNo = mintNo + 1   '現在№をひとつ増やす
            mintRow = mintRow + 1
        End If

        If mintMaxNo = 1 Then
            btnF1.Text = "終了(F1)"            '終了ボタン表示
            btnF2.Visible = False
            btnF3.Visible = False
            btnF4.Visible = False
            btnF5.Visible = False
            btnF8.Visible = True
        Else
            btnF1.Text = "登録(F1)"            '登録ボタン表示
            btnF2.Visible = True
            btnF3.Visible = True
            btnF4.Visible = True
            btnF8.Visible = False
        End If

        If mintRow = 10 Then       '次頁表示処理へ
            ' For example, Enter on the amount of row 10 raises mintNo to 11, so the page that holds
            ' it, rows 11 to 20, is shown.
            mintRow = 0
            mChangePage(0)
        Else
            If mintNo <= mcintMaxNo Then
                mEnavleChange(mintRow, True)    'コントロールの非表示を解除
            End If
            mctlDate(mintRow).Focus()   '入金日付
        End If
    End Sub
    '
    ' 名称：頁処理
    ' 機能：画面データをキー入力(PageUp/Down)に応じて切替える
    ' 返値：
    ' なし
    ' 引数：
    ' intPG ― 移動頁(＋ｎ進む、－ｎ戻る)
    Private Sub mChangePage(ByVal intPG As Integer)

        mintNo = mintNo + intPG   '
        If mintNo > mcintMaxNo + 1 Then mintNo = 1
        If mintNo < 1 Or mintNo > mintMaxNo Then mintNo = mintMaxNo
        mSetTextData()  'データ表示処理へ
    End Sub
    '
    ' 名称：GotFocus時処理(共通)
    ' 機能：各コントロールのGotFocusイベントで飛ばされるフォーカス移動前の処理
    '
    Private Sub mResetGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' A text box left without Enter gets back the text it had on arrival.
        If TypeOf mctlControl Is TextBox Then          '前のコントロールがinputの時
            If mblnChangeInput = False Then             'データに変更がない時
                mctlControl.Text = mstrChangeInput      '前のコントロールの値を初期化
            End If
        End If

        If TypeOf Me.ActiveControl Is TextBox Then     '現在のコントロールがinputの時

            ' The row comes from the last character of the sender's name, e.g. txtKin7 gives 7,
            ' and the line number comes from that row's No. label.
            mintRow = Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))  '画面Ｎｏ
            mintNo = Val(mctlLabel(mintRow).Text)       '現在No
        End If

        mctlControl = Me.ActiveControl          '新しい前のコントロールを設定
        mstrChangeInput = Me.ActiveControl.Text 'フォーカス移動直後入力データ設定
        mblnChangeInput = False                 '変更前データ無し設定

    End Sub
    '
    Private Sub btnF1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.GotFocus
        ' Buttons run the same routine, so leaving a text box for a function key also reverts
        ' unconfirmed input.
        mResetGotFocus(sender, e)    'フォーカス移動前の処理
    End Sub

    Private Sub btnF2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.GotFocus
        mResetGotFocus(sender, e)    'フォーカス移動前の処理
    End Sub

    Private Sub btnF3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.GotFocus
        mResetGotFocus(sender, e)    'フォーカス移動前の処理
    End Sub

    Private Sub btnF4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF4.GotFocus
        mResetGotFocus(sender, e)    'フォーカス移動前の処理
    End Sub

    Private Sub btnF5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.GotFocus
        mResetGotFocus(sender, e)    'フォーカス移動前の処理

    End Sub

End Class
