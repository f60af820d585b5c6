Option Explicit On
Public Class frmBackup
    ' --------------------------------------------------
    ' 　プロジェクト名   ： 売上請求/バックアップ
    ' 　クラス名         ： frmBackup.frm
    ' 　クラス概要       ： データファイルを指定フォルダへ複写する
    ' --------------------------------------------------
    Private mctlInput(0) As TextBox
    ''' <summary>
    ''' Holds the trimmed folder only after Enter has passed gblnBackupFolder. btnF3_Click copies
    ''' into it, and btnF3 is visible only while it is set.
    ''' </summary>
    Private mstrFolder As String                                ' 受付済みの保存先

    Private Sub frmBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mctlInput(0) = txtInput0                                ' 保存先フォルダ
        AddHandler mctlInput(0).GotFocus, AddressOf mctlInput_GotFocus
        AddHandler mctlInput(0).KeyDown, AddressOf mctlInput_KeyDown

        txtInput0.Text = gstrBfd
        ' A blank remembered folder falls back to gstrMfd followed by "BACKUP", with no separator
        ' added between them.
        If Trim(gstrBfd) = "" Then txtInput0.Text = gstrMfd & "BACKUP"
    End Sub

    Private Sub frmBackup_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lblHelpMsg.Text = "バックアップ先のフォルダを入力して下さい。"
        txtInput0.SelectAll()
    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' The folder is cleared and F3 hidden before the check, so a rejected folder leaves
            ' nothing accepted.
            mstrFolder = ""
            btnF3.Visible = False
            If Not gblnBackupFolder(txtInput0.Text) Then
                MsgBox("出力先として無効なフォルダです。")
                Exit Sub
            End If
            mstrFolder = Trim(txtInput0.Text)
            btnF3.Visible = True
            lblHelpMsg.Text = "実行(F3)でバックアップします。"
        End If
        ' Escape only empties the box. A folder accepted earlier, and the F3 button, stay as they
        ' were.
        If e.KeyCode = Keys.Escape Then txtInput0.Text = ""
    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Me.Close()
    End Sub

    Private Sub frmBackup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then btnF1.Focus() : btnF1_Click(sender, e)
        ' The F3 key works only while btnF3 is shown, which is after a folder was accepted. F1 is
        ' not gated.
        If btnF3.Visible Then
            If e.KeyCode = Keys.F3 Then btnF3.Focus() : btnF3_Click(sender, e)
        End If
    End Sub

    Private Sub frmBackup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim intCnt As Integer

        lblHelpMsg.Text = "処理中"
        btnF1.Visible = False
        btnF3.Visible = False
        ' Lets the label and the hidden buttons repaint before the copy runs.
        My.Application.DoEvents()

        ' Dir with the Directory attribute returns "" when the folder is missing, so the folder is
        ' created first.
        If Dir(mstrFolder, FileAttribute.Directory) = "" Then MkDir(mstrFolder)
        intCnt = gintCopyData(gstrMfd, mstrFolder & "\")
        ' Stores the folder so the next Load shows it as the default.
        gstrBfd = mstrFolder

        lblHelpMsg.Text = "処理終了"
        MsgBox(intCnt & "個のファイルをバックアップしました。", , "確認")
        Me.Close()
    End Sub

End Class
