Option Explicit On
Public Class frmSortHi01
    ' --------------------------------------------------
    ' 　プロジェクト名   ： 売上請求/請求データ日付並替
    ' 　クラス名         ： frmSortHi01.frm
    ' 　クラス概要       ： 請求データ(UriDen.DAT)を日付順に並べ替える
    ' --------------------------------------------------

    Private Sub frmSortHi01_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub frmSortHi01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblHelpMsg.Text = "実行(F3)で並替を開始します。"
    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Me.Close()
    End Sub

    Private Sub frmSortHi01_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then btnF1.Focus() : btnF1_Click(sender, e)
        If btnF3.Visible Then
            If e.KeyCode = Keys.F3 Then btnF3.Focus() : btnF3_Click(sender, e)
        End If
    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' --------------------------------------------------
        ' 　処 理 概 要   : 並替実行
        ' 　機 能 詳 細   : UriDen.DAT を UriDen.BAK に残し、日付(intHi1)順に並べて書き戻す。
        ' 　　   　      ： 同じ日付は元の順（伝票の行順）を保つ。
        ' --------------------------------------------------
        Dim lngCnt As Integer, intMax As Integer
        ' Indexed from 1 to intMax; element 0 is never used.
        Dim udtUriDen() As gutpUriDen

        If MsgBox("並替実行！！  再度確認して下さい。", MsgBoxStyle.OkCancel, "更新確認") = MsgBoxResult.Cancel Then
            Me.Close()
            Exit Sub
        End If

        lblHelpMsg.Text = "処理中"
        btnF1.Visible = False
        btnF3.Visible = False
        My.Application.DoEvents()

        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        ' Gives the record count as file length divided by record length; for example, 4000 bytes
        ' at 200 bytes per record gives 20.
        intMax = LOF(1) / Len(gudtUriDen)
        ' Also sizes the shared arrays gdblHikaku, gdblTemp and gintJuni, which gcoSort works on,
        ' to the record count.
        ReDim udtUriDen(intMax), gdblHikaku(intMax), gdblTemp(intMax), gintJuni(intMax)
        For lngCnt = 1 To intMax
            gudtUriDen.strTeki = ""
            FileGet(1, gudtUriDen, lngCnt)
            udtUriDen(lngCnt) = gudtUriDen
            ' gcoSort runs once per record read, with gintSortKensu set to the number read so far.
            ' After the loop, gintJuni(k) is the index of the record ranked k-th by date.
            gintSortKensu = lngCnt
            gdblHikaku(lngCnt) = gudtUriDen.intHi1
            Call gcoSort()
        Next lngCnt
        FileClose(1)

        ' The backup is taken after reading and before the rewrite, so UriDen.BAK holds the
        ' unsorted file.
        FileCopy(gDbUriDen & "DAT", gDbUriDen & "BAK")

        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        For lngCnt = 1 To intMax
            ' Position k receives the record ranked k-th. For example, if gintJuni(1) = 3, the
            ' third record read is written as record 1.
            FilePut(1, udtUriDen(gintJuni(lngCnt)), lngCnt)
        Next lngCnt
        FileClose(1)

        lblHelpMsg.Text = "処理終了"
        My.Application.DoEvents()
        MsgBox("正常に並べ替えられました。", , "確認")

        Me.Close()
    End Sub

End Class
