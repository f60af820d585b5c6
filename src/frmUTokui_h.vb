' Searches the fixed-length record file gDbUTokui for records whose strNa field contains the text
' in txtInput and lists the matches in grdGrid, where the user can pick one or export the list to
' Excel. F3 runs the search in two passes: the first collects the numbers of matching records into
' the global sort tables and calls gcoSort after each one, and the second reads the records back
' in the order gintJuni gives and fills the grid with code, name and record number. Double-click
' or Enter on a row returns that row's code and record number through gstrCode and gintRecode,
' then closes the form. F9 copies a template workbook, writes each listed record's fields from
' sheet row 5 down, and leaves Excel open. mblnStop is shared by both long loops: F1, or closing
' the form while a progress bar is visible, sets it, and the loops check it after DoEvents.
Option Strict Off
Option Explicit On

Imports Microsoft.office.Interop
Imports VB = Microsoft.VisualBasic

Public Class frmUTokui_h
    ''' <summary>
    ''' Stop request flag, cleared at the start of each search or export. Whether pbrProg1 is
    ''' visible is what tells F1 and FormClosing that a loop is running.
    ''' </summary>
    Dim mblnStop As Boolean

    Private Sub frmUtokui_h_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' フォームが開かれた時、フォームの初期設定を行う

        ' グリッドの初期設定
        grdGrid.AllowUserToAddRows = False
        grdGrid.RowCount = 0

        mblnStop = False

        ' The grid stays disabled until a search lists at least one row, so no row can be picked
        ' before then.
        grdGrid.Enabled = False
    End Sub

    Private Sub frmUtokui_h_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' 検索ボタン押下後に入力をするために初期化する

        ' 得意先名入力クリア
        txtInput.Text = ""
        ' フォーカス設定
        txtInput.Focus()
    End Sub

    Private Sub frmUtokui_h_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' While a search or export runs, closing only requests a stop, as F1 does.
        If pbrProg1.Visible = True Then
            mblnStop = True
            ' Cancelling keeps the form open so the running loop can reach its stop branch and
            ' restore the controls. The user has to close the form again afterwards.
            e.Cancel = True
        End If
    End Sub

    Private Sub frmUtokui_h_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' キー操作によってボタンイベントを呼び出す

        If e.KeyCode = Keys.F1 Then
            ' F1キー押下時
            btnF1_Click(sender, e)
        End If

        ' F3 and F9 act only while their buttons are visible. Search and export hide both buttons
        ' while running, so these keys cannot start a second loop; F1 is always passed on.
        If e.KeyCode = Keys.F3 And btnF3.Visible Then
            ' F3キー押下時
            btnF3_Click(sender, e)
        End If

        If e.KeyCode = Keys.F9 And btnF9.Visible Then
            ' F9キー押下時
            btnF9_Click(sender, e)
        End If

    End Sub

    Private Sub frmUTokui_h_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' EnterKeyをキャンセル

        If e.KeyChar = Chr(Keys.Enter) Then
            ' Enterキーの入力をキャンセル
            e.Handled = True
        End If

    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' 閉じるボタン押下

        If pbrProg1.Visible = True Then
            ' 処理実行中の場合
            mblnStop = True
        Else
            ' フォームを閉じる
            Me.Close()
        End If

    End Sub

    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus
        ' テキストボックスにフォーカスが当たった場合

        ' 説明文のメッセージに変更
        lblHelpMsg.Text = "検索する文字を入力して下さい。"

    End Sub

    Private Sub grdGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DoubleClick
        ' グリッドダブルクリック

        Dim Col As Integer
        Dim Row As Integer

        ' クリックイベントが発生したセルのインデックスを取得
        Col = grdGrid.CurrentCell.ColumnIndex
        ' The grid is read-only, so the current cell is the row the user chose.
        Row = grdGrid.CurrentCell.RowIndex

        ' 値を取得
        gstrCode = grdGrid(0, Row).Value
        ' Column 0 holds the trimmed code and column 2 the record number written by btnF3_Click.
        ' Val turns an empty or non-numeric cell into 0.
        gintRecode = Val(grdGrid(2, Row).Value)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Enter in the grid makes the same choice as a double-click.
    ''' </summary>
    Private Sub grdGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdGrid.KeyDown
        ' キー操作によってボタンイベントを呼び出す

        If e.KeyCode = Keys.Enter Then
            ' Enterキー押下時
            grdGrid_DoubleClick(sender, e)
        End If

    End Sub

    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        '表示ボタン押下

        Dim intLoopCnt As Integer
        Dim intCount As Integer
        Dim blnDel As Boolean
        Dim intFlg As Integer

        mblnStop = False

        'メッセージをセット
        lblHelpMsg.Text = "表示中・・・"

        'テキストボックスを表示不可に設定
        txtInput.Enabled = False

        'テキストボックスの背景色を設定
        txtInput.BackColor = txtInput.BackColor

        'チェックボックスを表示不可に設定
        chkDel.Enabled = False

        '「検索Ｆ３」を非表示に設定
        btnF3.Visible = False

        '「ＥＸＣＥＬ出力Ｆ９」を非表示に設定
        btnF9.Visible = False

        'プログレスバー１を可視状態に設定
        pbrProg1.Visible = True

        'プログレスバー２を可視状態に設定
        pbrProg2.Visible = True

        ' プログレスバーを初期化
        pbrProg1.Value = 0
        pbrProg2.Value = 0

        ' Focus moves to F1, the one button still visible during the loop. DoEvents then repaints
        ' the changed controls before the file is read.
        btnF1.Focus()

        'グリッドの初期表示設定を行う
        grdGrid.Enabled = False

        'DoEvents
        My.Application.DoEvents()

        grdGrid.RowCount = 0

        ' File 14 is opened in random mode with the length of gudtUTokuiTmp, so LOF divided by
        ' that length is the record count. For example, a 12000-byte file with 120-byte records
        ' holds 100 records, read as numbers 1 to 100.
        FileOpen(14, gDbUTokui, OpenMode.Random, , , Len(gudtUTokuiTmp))

        intLoopCnt = 0
        gintSortKensu = 0

        ' ファイルが空でない場合のみ処理


        If LOF(14) / Len(gudtUTokuiTmp) > 0 Then

            pbrProg1.Maximum = LOF(14) / Len(gudtUTokuiTmp)

            Do Until intLoopCnt >= LOF(14) / Len(gudtUTokuiTmp)
                intLoopCnt = intLoopCnt + 1
                pbrProg1.Value = intLoopCnt

                gudtUTokuiTmp.strCode = ""
                gudtUTokuiTmp.strNa = ""

                FileGet(14, gudtUTokuiTmp, intLoopCnt)

                ' レコード取得処理正常

                blnDel = False

                ' ソートキーの編集
                intFlg = InStr(gudtUTokuiTmp.strNa, Trim(txtInput.Text))


                ' A record is dropped when its name is blank, starts with a zero character, or
                ' lacks the trimmed search text. With an empty search text InStr returns 1, so
                ' every record with a name passes this test.
                If Trim(gudtUTokuiTmp.strNa) = "" Or Asc(gudtUTokuiTmp.strNa) = 0 Or intFlg = 0 Then
                    blnDel = True
                End If


                ' Unless chkDel is checked, records whose code starts with a zero character or is
                ' blank are dropped as well. With chkDel checked, such records stay in the list.
                If chkDel.Checked = False And Asc(gudtUTokuiTmp.strCode) = 0 Then
                    blnDel = True
                End If


                If chkDel.Checked = False And Trim(gudtUTokuiTmp.strCode) = "" Then
                    blnDel = True
                End If

                ' 検索条件でチェック、重複解消のためMod不要

                If blnDel = False Then

                    ' 検索条件と一致したキーをソートテーブルに格納

                    ' ソート件数加算
                    gintSortKensu = gintSortKensu + 1

                    ' ソートテーブルを拡張
                    ReDim Preserve gdblHikaku(gintSortKensu), gdblTemp(gintSortKensu), gintJuni(gintSortKensu), gintJunban(gintSortKensu)

                    ' ファイルのレコード位置の記録
                    gintJunban(gintSortKensu) = intLoopCnt

                    ' ソート項目の代入
                    gdblHikaku(gintSortKensu) = Val(gudtUTokuiTmp.strCode)

                    ' ソート処理開始
                    Call gcoSort()

                    ' The stop flag is checked only after a match, so a stop pressed during a run
                    ' of non-matching records takes effect at the next match or at the end of the
                    ' file.
                    My.Application.DoEvents()
                    If mblnStop = True Then
                        GoTo ExitSub
                    End If

                End If

            Loop
        End If

        FileClose(14)

        ' 検索結果0件・1件

        If gintSortKensu > 0 Then

            pbrProg2.Maximum = gintSortKensu

            FileOpen(14, gDbUTokui, OpenMode.Random, , , Len(gudtUTokuiTmp))

            intLoopCnt = 0
            For intCount = 1 To gintSortKensu
                pbrProg2.Value = intCount

                gudtUTokuiTmp.strCode = ""
                gudtUTokuiTmp.strNa = ""

                ' For display position i, gintJuni(i) picks an entry of the sort tables, and
                ' gintJunban of that entry is the record to re-read. For example, if gintJuni(1) =
                ' 3 and gintJunban(3) = 57, the first grid row shows record 57.
                FileGet(14, gudtUTokuiTmp, gintJunban(gintJuni(intCount)))

                ' 表示処理
                intLoopCnt = intLoopCnt + 1

                grdGrid.RowCount = grdGrid.RowCount + 1

                ' 値を設定
                grdGrid(0, intLoopCnt - 1).Value = Trim(gudtUTokuiTmp.strCode)
                grdGrid(1, intLoopCnt - 1).Value = Trim(gudtUTokuiTmp.strNa)
                ' Column 2 keeps the record number; the double-click handler returns it and the
                ' export uses it to re-read the full record.
                grdGrid(2, intLoopCnt - 1).Value = gintJunban(gintJuni(intCount))

                My.Application.DoEvents()
                If mblnStop = True Then
                    GoTo ExitSub
                End If
            Next

            FileClose(14)

            ' 「ＥＸＣＥＬ出力Ｆ９」を表示

            'グリッドの設定
            grdGrid.AllowUserToAddRows = False
            grdGrid.ReadOnly = True
            ' F9 is offered only when at least one record was listed.
            btnF9.Visible = True

        Else

            ' 「ＥＸＣＥＬ出力Ｆ９」を非表示
            btnF9.Visible = False

        End If

        'プログレスバー１を不可視状態に設定
        pbrProg1.Visible = False

        'プログレスバー２を不可視状態に設定
        pbrProg2.Visible = False

        ' グリッド行が1件以上あればグリッドにカーソル
        If (grdGrid.RowCount > 0) Then
            grdGrid.Enabled = True

            'メッセージをセット
            lblHelpMsg.Text = "データを選択して下さい。"
            grdGrid.Focus()

        Else
            'メッセージをセット
            lblHelpMsg.Text = "検索ボタン押下で検索できます。"
        End If

        'テキストボックスを入力可に設定
        txtInput.Enabled = True

        'チェックボックスを入力可に設定
        chkDel.Enabled = True

        '「検索Ｆ３」を表示に設定
        btnF3.Visible = True

        Exit Sub

' Reached when a stop is requested. Rows already added stay in the grid, but btnF9 stays hidden
' because this path never shows it again.
ExitSub:
        FileClose(14)

        'テキストボックスを入力可に設定
        txtInput.Enabled = True

        'チェックボックスを入力可に設定
        chkDel.Enabled = True

        '「検索Ｆ３」を表示に設定
        btnF3.Visible = True

        'プログレスバー１を不可視状態に設定
        pbrProg1.Visible = False

        'プログレスバー２を不可視状態に設定
        pbrProg2.Visible = False

        ' グリッド行が1件以上あればグリッドにカーソル
        If (grdGrid.RowCount > 0) Then
            grdGrid.Enabled = True

            'メッセージをセット
            lblHelpMsg.Text = "データを選択して下さい。"
            grdGrid.Focus()

        Else
            'メッセージをセット
            lblHelpMsg.Text = "検索ボタン押下で検索できます。"
        End If

    End Sub

    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click
        ' 「ＥＸＣＥＬ出力(F9)」ボタン押下
        Dim strSaveData As String = ""
        Dim strSaveBook As String = ""
        Dim xlApp As Excel.Application
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        Dim strErrMsg As String
        Dim intRow As Integer
        Dim intCount As Integer
        Dim intRecode As Integer

        ' Any runtime error from here on jumps to ExitSub, which shows whatever strErrMsg holds at
        ' that moment.
        On Error GoTo ExitSub
        If btnF9.Visible = False Then
            ' ＥＸＣＥＬ出力ボタンが非表示の時
            txtInput.Focus()
            Exit Sub
        End If

        If MsgBox("表示中のデータをEXCELに出力します。", MsgBoxStyle.YesNo, "確認") = MsgBoxResult.No Then

            Exit Sub
        End If

        'メッセージをセット
        lblHelpMsg.Text = "処理中"

        'フラグをセット
        mblnStop = False

        '「検索Ｆ３」を非表示に設定
        btnF3.Visible = False

        '「ＥＸＣＥＬ出力(Ｆ9)」を非表示に設定
        btnF9.Visible = False

        'プログレスバー１を可視状態に設定
        pbrProg1.Visible = True

        ' プログレスバー初期化
        pbrProg1.Value = 0

        btnF1.Focus()

        'DoEvents
        My.Application.DoEvents()

        'ＥＸＣＥＬタイトルセット
        strErrMsg = "既にＥＸＣＥＬが起動しています。"

        ' 保存データキー取得

        strSaveData = gstrMfd & "得意先情報Tmp.xlsx"

        ' 保存ブッククリエイト

        strSaveBook = gstrExcelDrv & "得意先リスト.xlsx"

        'ファイルのコピー
        FileCopy(strSaveData, strSaveBook)

        ' エクセルブックのオープン

        xlApp = CreateObject("Excel.Application")

        xlBook = xlApp.Workbooks.Open(strSaveBook)

        xlSheet = xlBook.Worksheets(1)
        ' Once the book is open, an error is no longer Excel's start and Excel is closed.
        strErrMsg = "エラー"

        xlSheet.Select()

        ' Data starts at sheet row 5, because intRow is raised from 4 before each write.
        intRow = 4
        ' データ件数
        intCount = grdGrid.RowCount - 1

        FileOpen(14, gDbUTokui, OpenMode.Random, , , Len(gudtUTokuiTmp))

        pbrProg1.Maximum = intCount

        ' Covers grid rows 0 to RowCount - 1. A row whose record number is 0 or less is skipped
        ' and uses no sheet row.
        For intLoopCnt As Integer = 0 To intCount
            pbrProg1.Value = intLoopCnt
            intRecode = CInt(grdGrid(2, intLoopCnt).Value)
            If intRecode > 0 Then

                gudtUTokuiTmp.strCode = ""
                gudtUTokuiTmp.strName = ""
                gudtUTokuiTmp.strNa = ""
                gudtUTokuiTmp.strZip = ""
                gudtUTokuiTmp.strJu1 = ""
                gudtUTokuiTmp.strJu2 = ""
                gudtUTokuiTmp.strSime = ""
                gudtUTokuiTmp.strSyukin = ""

                FileGet(14, gudtUTokuiTmp, intRecode)

                'Excel出力データ編集

                intRow = intRow + 1

                ' The leading apostrophe makes Excel store each value as text, which keeps leading
                ' zeros in codes and postal codes.
                xlSheet.Range("A" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strCode)
                xlSheet.Range("B" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strName)
                xlSheet.Range("C" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strNa)
                xlSheet.Range("D" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strZip)
                xlSheet.Range("E" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strJu1)
                xlSheet.Range("F" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strJu2)
                xlSheet.Range("G" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strSime)
                xlSheet.Range("H" & CStr(intRow)).Value = "'" & Trim(gudtUTokuiTmp.strSyukin)

            End If

            My.Application.DoEvents()
            If mblnStop = True Then

                ' Stopping takes the error path, so the partly written book is closed without
                ' saving and Excel quits.
                strErrMsg = "処理を中断しました。"

                GoTo ExitSub

            End If
        Next

        FileClose(14)

        ' 罫線
        If intRow > 4 Then

            ' Borders are drawn only when at least one record was written. The range runs from row
            ' 4 to the last data row, with weight gcxlThin on the outer edges and inner vertical
            ' lines and gcxlHairline between rows.
            xlSheet.Range("A4:H" & CStr(intRow)).Select()
            With xlApp.Selection
                .Borders(gcxlEdgeLeft).Weight = gcxlThin
                .Borders(gcxlEdgeTop).Weight = gcxlThin
                .Borders(gcxlEdgeBottom).Weight = gcxlThin
                .Borders(gcxlEdgeRight).Weight = gcxlThin
                .Borders(gcxlInsideVertical).Weight = gcxlThin
                .Borders(gcxlInsideHorizontal).Weight = gcxlHairline
            End With

        End If

        ' 初期ポジション
        xlSheet.Select()
        xlSheet.Range("A4").Select()

        ' ファイルへの保存
        xlBook.Save()

        ' ファイルを開く
        xlApp.Visible = True

        ' オブジェクトの開放
        xlApp = Nothing
        xlBook = Nothing
        xlSheet = Nothing

        '「検索Ｆ３」を表示に設定
        btnF3.Visible = True

        '「ＥＸＣＥＬ出力(Ｆ9)」を表示に設定
        btnF9.Visible = True

        'プログレスバー１を非表示に設定
        pbrProg1.Visible = False

        'メッセージをセット
        lblHelpMsg.Text = "データを選択して下さい。"
        grdGrid.Focus()

        Exit Sub

ExitSub:

        'ファイルクローズ
        FileClose()

        ' エラーメッセージ表示

        MsgBox(strErrMsg, MsgBoxStyle.Critical)

        ' オブジェクトの開放

        If strErrMsg <> "既にＥＸＣＥＬが起動しています。" Then
            ' ブックを閉じてＥＸＣＥＬを終了
            xlApp.DisplayAlerts = False
            ' Runs once the book is open, since strErrMsg then differs from its first text. Alerts
            ' are off so the unsaved book closes without a prompt.
            xlBook.Close()
            xlApp.Application.Quit()
            xlBook = Nothing
            xlSheet = Nothing
            xlApp = Nothing
        End If

        '「検索Ｆ３」を表示に設定
        btnF3.Visible = True

        '「ＥＸＣＥＬ出力(Ｆ9)」を表示に設定
        btnF9.Visible = True

        'プログレスバー１を非表示に設定
        pbrProg1.Visible = False

        'メッセージをセット
        lblHelpMsg.Text = "データを選択して下さい。"
        grdGrid.Focus()


    End Sub


End Class
