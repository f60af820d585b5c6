''' <summary>
''' Lets the user pick a record number from 1 to 10 and edit the name stored in that fixed-length
''' record of the random-access file gDbNKubun, read into and written from gudtKubun. mintRecode is
''' the mode switch shared by all handlers: 0 means code entry, where F1 closes the form and F5
''' opens frmNyukin_h, while a value above 0 means name entry, where F1 saves. Entering a code in
''' txtCode_KeyDown, or a preset gintRecode picked up when txtCode gets focus, loads the record and
''' moves focus to txtName; saving resets the mode to 0 and returns focus to txtCode. Each handler
''' opens the file, uses it and closes it again.
''' </summary>
Public Class frmMaster03
    '-- 入金区分INDEX格納
    Dim mintRecode As Integer

    '********************************************************************************
    '*  処理概要   :  登録ボタン
    '*                更新処理時にFILEを開く
    '********************************************************************************
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        ' A record is selected only in name-entry mode; in code-entry mode the same button closes
        ' the form.
        If mintRecode > 0 Then
            '-- ファイルオープン
            FileOpen(3, gDbNKubun, OpenMode.Random, , , Len(gudtKubun))

            '-- Editフィールドから入力値を読込む
            gudtKubun.strCode = mintRecode
            ' The code field gets the record number itself, so record n stores code n.
            gudtKubun.strNa = Trim(txtName.Text)

            '-- ファイル書込み
            FilePut(3, gudtKubun, mintRecode)

            '-- クリアして再入力準備
            txtName.Text = ""
                ' FileClose with no arguments closes every open file, including number 3 opened
                ' above.
                FileClose()
                ' Resetting to 0 before focusing txtCode makes txtCode_GotFocus restore the
                ' code-entry labels instead of jumping back to the name.
                mintRecode = 0
                '-- コードに入力をもどす
                Dim dmy As String
                ' The code just saved is written back into the box, so it stays visible for the
                ' next entry.
                dmy = txtCode.Text
                txtCode.Text = ""
                txtCode.Text = dmy
                txtCode.Focus()
        Else
            Me.Close()
        End If


    End Sub

    Private Sub frmMaster03_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    '********************************************************************************
    '*  処理概要   :  コード入力
    '********************************************************************************
    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        If mintRecode > 0 Then txtName.Focus() : Exit Sub

        ' gintRecode is cleared after use so the preset record loads only once.
        If gintRecode > 0 Then
            '-- ファイルオープン
            FileOpen(1, gDbNKubun, OpenMode.Random, , , Len(gudtKubun))
            '-- 現在フォームは何を表示しているかの値を取得
            mintRecode = gintRecode

            '-- 変数クリア
            gintRecode = 0
            gudtKubun.strCode = ""
            gudtKubun.strNa = ""

            '-- ファイル読込
            FileGet(1, gudtKubun, mintRecode)
            FileClose()

            txtCode.Text = Trim(mintRecode)
            txtName.Text = Trim(gudtKubun.strNa)

            txtName.Focus()
        Else
            lblHelpMsg.Text = "コード(1～10)を入力して下さい。"
            btnF1.Text = "終了(F1)"
            btnF5.Visible = True
        End If
    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtCode.Text = ""
        End If
        If e.KeyCode = Keys.Enter Then
            mintRecode = Val(txtCode.Text)
            ' Val gives 0 for non-numeric text, so anything outside 1 to 10 leaves the form in
            ' code-entry mode.
            If mintRecode < 1 Or mintRecode > 10 Then mintRecode = 0 : Exit Sub
            '-- ファイルオープン
            FileOpen(3, gDbNKubun, OpenMode.Random, , , Len(gudtKubun))

            ' A code past the last record shows an empty name.
            gudtKubun.strNa = ""
            ' The record count is the file length divided by the record length: with three records
            ' stored, code 2 is read, while code 5 keeps the empty name.
            If LOF(3) / Len(gudtKubun) >= mintRecode Then
                '-- ファイル読込
                FileGet(3, gudtKubun, mintRecode)
            End If

            txtName.Text = Trim(gudtKubun.strNa)
            FileClose()
            txtName.Focus()
        End If
    End Sub

    Private Sub frmMaster03_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            btnF1_Click(sender, e)
        End If
        ' F5 acts only in code-entry mode, where the button is shown.
        If btnF5.Visible = True Then
            If e.KeyCode = Keys.F5 Then
                If btnF5.Visible = True Then
                    btnF5.Focus()
                    btnF5_Click(sender, e)
                End If
            End If
        End If
    End Sub

    Private Sub frmMaster03_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter characters are marked handled; the Enter action itself is done in txtCode_KeyDown.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        ' Without a selected record, name entry is refused and focus goes back to the code.
        If mintRecode = 0 Then txtCode.Focus() : Exit Sub

        lblHelpMsg.Text = "名称を入力して下さい。"
        btnF1.Text = "登録(F1)"
        btnF5.Visible = False
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        frmNyukin_h.ShowDialog()
        ' When txtCode gets focus here, its GotFocus handler restores the code-entry help text and
        ' buttons.
        txtCode.Focus()
    End Sub
End Class
