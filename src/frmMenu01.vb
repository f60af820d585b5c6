''' <summary>
''' Main menu form that shows a title from gudtSettei.strNa and opens every other screen of the
''' program as a modal dialog, so the menu waits until that screen closes. The maintenance and
''' restore handlers re-read the title afterwards so the label shows the value as it stands when the
''' dialog closes. The End button and the import routine stop the whole application with End, not
''' just this form. Button2_Click rebuilds three fixed-length random-access files (sales detail,
''' customer, and billing totals) from comma-delimited text files, giving each record the next free
''' record number.
''' </summary>
Public Class frmMenu01

    '------------------------------------------
    '   フォーム ロード時の処理
    '------------------------------------------
    Private Sub frmMenu01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '処理名称
        lblTytle.Text = Trim(gudtSettei.strNa)
    End Sub

    '------------------------------------------
    '   フォームが閉じられた時の処理
    '------------------------------------------
    Private Sub frmMenu01_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()    'オブジェクト依存のメモリリソースの解放
    End Sub

    '------------------------------------------
    '   終了ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        End
    End Sub

    '------------------------------------------
    '   得意先設定ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnMaster01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaster01.Click
        '得意先設定画面へ
        frmMaster01.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   商品設定ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnMaster02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaster02.Click
        '商品設定
        frmMaster02.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   入金区分設定ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnMaster03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaster03.Click
        '入金区分設定
        frmMaster03.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   売上伝票入力ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnDenp01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDenp01.Click
        '売上伝票入力
        frmDenp01.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   入金入力ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnDenp02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDenp02.Click
        '入金入力
        frmDenp02.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   請求書モニタボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnMonita01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonita01.Click
        '請求書モニタ
        frmMonita01.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   得意先台帳モニタボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnMonita02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonita02.Click
        '得意先台帳モニタ
        frmMonita02.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   請求書出力ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnExcel01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel01.Click
        '請求書出力
        frmExcel01.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   請求一覧表出力ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnExcel02_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel02.Click
        '請求一覧表出力
        frmExcel02.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   得意先集計表出力ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnExcel03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel03.Click
        '得意先集計表出力
        frmExcel03.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   得意先台帳印刷ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnExcel04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel04.Click
        '得意先台帳印刷
        frmExcel04.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   売上明細出力ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnExcel05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel05.Click
        '売上明細出力
        frmExcel05.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   入金明細出力ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnExcel06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel06.Click
        '入金明細出力
        frmExcel06.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   請求データ日付並替ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnSortHi01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortHi01.Click
        '請求データ日付並替
        frmSortHi01.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   請求書更新ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnKousin01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKousin01.Click
        '請求書更新
        frmKousin01.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   得意先台帳更新ボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnKousin02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKousin02.Click
        '得意先台帳更新
        frmKousin02.ShowDialog()        'モーダルで表示
    End Sub

    '------------------------------------------
    '   メンテナンスボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnMente01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMente01.Click
        'データメンテナンス
        frmMente01.ShowDialog()        'モーダルで表示
        ' ShowDialog returns only after the maintenance screen closes, so this re-reads
        ' gudtSettei.strNa and shows any change made to it during the dialog.
        lblTytle.Text = Trim(gudtSettei.strNa)

    End Sub

    '------------------------------------------
    '   バックアップボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnBackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackUp.Click
        'バックアップ
        frmBackup.ShowDialog()          'モーダルで表示
    End Sub
    '------------------------------------------
    '   リストアボタンがマウスでクリックされた時の処理
    '------------------------------------------
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        'リストア
        frmRestore.ShowDialog()          'モーダルで表示
        ' Refreshes the title once the restore dialog has closed, so it reflects whatever
        ' gudtSettei.strNa holds after the restore.
        lblTytle.Text = Trim(gudtSettei.strNa)
    End Sub

    '------------------------------------------
    '   テキストデータから伝票明細・得意先・請求データ（計）ファイルへ取り込み
    '------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Holds the record number for each FilePut. In the customer loop it also receives a text
        ' field that is then thrown away.
        Dim intWk1 As Integer       '作業用

        ' Opening in Output mode creates the file or cuts it to zero length. The "dat", "NEN" and
        ' "007" files all start empty this way, but only "dat" is refilled below.
        FileOpen(1, gDbUriDen & "dat", OpenMode.Output)     ' open
        FileClose()
        FileOpen(1, gDbUriDen & "NEN", OpenMode.Output)     ' open
        FileClose()
        FileOpen(1, gDbUriDen & "007", OpenMode.Output)     ' open
        FileClose()

        ' The text file is read sequentially with Input, one comma-delimited field per call.
        FileOpen(2, "c:\data\vb2005\UriDen.txt", OpenMode.Input)
        ' The record length is Len(gudtUriDen), so each FilePut writes exactly one fixed-size
        ' record at the position given by its record number.
        FileOpen(1, gDbUriDen & "dat", OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(gudtUriDen))

        ' Each pass reads one record. The Input calls must follow the field order of the text
        ' file, or every later field shifts into the wrong member.
        While Not (EOF(2))
            Input(2, gudtUriDen.intHi1)
            Input(2, gudtUriDen.intTokui)
            Input(2, gudtUriDen.intSeikyu)
            Input(2, gudtUriDen.intSyo)
            Input(2, gudtUriDen.strTeki)
            Input(2, gudtUriDen.sngSuryo)
            Input(2, gudtUriDen.dblUtanka)
            Input(2, gudtUriDen.sngZei)
            Input(2, gudtUriDen.intDenRec)
            Input(2, gudtUriDen.srtGyoNo)

            ' Next record number is the count of whole records already written plus one. For
            ' example, with a 64-byte record and LOF of 128 bytes, 128/64+1 gives 3. For an empty
            ' file LOF is 0, which gives 1.
            intWk1 = CInt(LOF(1) / Len(gudtUriDen) + 1)

            ' The text file holds only one date. The other two date fields start as copies of it.
            gudtUriDen.intHi2 = gudtUriDen.intHi1
            gudtUriDen.intHi3 = gudtUriDen.intHi1

            ' Writes the record at the end of the file, since intWk1 is always one past the last
            ' record.
            FilePut(1, gudtUriDen, intWk1)
        End While

        ' FileClose with no arguments closes every open file, here both 1 and 2, so those numbers
        ' can be reused below.
        FileClose()

        ' Empties the customer file before it is refilled.
        FileOpen(1, gDbUTokui, OpenMode.Output)     ' open
        FileClose()

        ' The random file is opened before the text file here, the reverse of the first block. The
        ' order does not matter because each uses its own file number.
        FileOpen(1, gDbUTokui, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(gudtUTokui))
        FileOpen(2, "c:\data\vb2005\Utokui.txt", OpenMode.Input)

        ' Each pass reads the ten customer fields in the text file's order.
        While Not (EOF(2))

            Input(2, gudtUTokui.strCode)
            Input(2, gudtUTokui.strName)
            Input(2, gudtUTokui.strNa)
            Input(2, gudtUTokui.strJu1)
            Input(2, gudtUTokui.strJu2)
            Input(2, gudtUTokui.strZip)
            Input(2, gudtUTokui.strSime)
            Input(2, gudtUTokui.strSyukin)
            Input(2, gudtUTokui.dblKin1)
            ' The tenth field is read only to keep the field order aligned. The value is
            ' overwritten two lines later.
            Input(2, intWk1)
            ' The second amount is not in the text file and starts equal to the first.
            gudtUTokui.dblKin2 = gudtUTokui.dblKin1
            ' Same record-number formula as above, using the customer record length. For example,
            ' after three records the next number is 4.
            intWk1 = CInt(LOF(1) / Len(gudtUTokui) + 1)

            ' Appends the customer record at the computed position.
            FilePut(1, gudtUTokui, intWk1)

        End While

        ' Closes both the customer file and its text source.
        FileClose()

        '請求データ（計）
        FileOpen(1, gDbUriDen + "kei", OpenMode.Output)     ' open
        FileClose()

        ' The "kei" file was just emptied by the Output open above. It is now filled from
        ' UriKei.txt.
        FileOpen(2, "c:\data\vb2005\UriKei.txt", OpenMode.Input)
        ' Opened with the billing-total record length so that record numbers map to
        ' Len(gudtDenkei)-sized slots.
        FileOpen(1, gDbUriDen & "kei", OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(gudtDenkei))

        While Not (EOF(2))
            ' Each billing-total record has three fields: customer, total and tax, read in that
            ' order.
            Input(2, gudtDenkei.intTokui)

            Input(2, gudtDenkei.dblTotal)
            Input(2, gudtDenkei.dblZei)

            ' Next free record number, computed from the current length of the "kei" file.
            intWk1 = CInt(LOF(1) / Len(gudtDenkei) + 1)
            ' Writes the totals record. Its members not read from the text keep whatever
            ' gudtDenkei held before.
            FilePut(1, gudtDenkei, intWk1)

        End While


        ' After closing all files, End stops the whole application at once, so control never
        ' returns to the menu.
        FileClose()

        End
    End Sub


End Class
