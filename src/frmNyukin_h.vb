' A pick-list dialog that lists up to 10 records from the random-access file at gDbNKubun in a
' read-only, three-column grid. Columns 0 and 2 both hold the row number, and column 1 holds the
' record's trimmed name. Double-clicking a row, or pressing Enter on it, copies column 0 to
' gstrCode and column 2 to gintRecode, then closes the form. F1 closes the form without setting
' either value.
Option Strict Off
Option Explicit On

Public Class frmNyukin_h
    Private Sub frmNyukin_h_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call btnF1_Click(sender, e)
        End If
    End Sub

    Private Sub frmNyukin_h_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cntR As Integer

        '/* データを編集 grdGrid に表示
        grdGrid.Enabled = False
        grdGrid.AllowUserToAddRows = False
        grdGrid.RowCount = 10
        grdGrid.ColumnCount = 3

        '削除時に基準セルがいるため、基準セルをつくっておく。
        grdGrid.Rows(0).Cells(0).Selected = False

        'コードと名称を表示するための処理
        FileOpen(14, gDbNKubun, OpenMode.Random, , , Len(gudtKubun))
        For cntR = 1 To 10
            gudtKubun.strCode = ""
            gudtKubun.strNa = ""
            ' LOF divided by the record length gives the number of stored records. If the file
            ' holds 3 records, rows 4 to 10 show an empty name, because the fields were cleared
            ' just before this check.
            If LOF(14) / Len(gudtKubun) >= cntR Then
                FileGet(14, gudtKubun, cntR)
            End If

            grdGrid.Rows(cntR - 1).Cells(0).Value = Trim(CStr(cntR))
            grdGrid.Rows(cntR - 1).Cells(1).Value = Trim(gudtKubun.strNa)
            grdGrid.Rows(cntR - 1).Cells(2).Value = Trim(CStr(cntR))
        Next cntR
        ' FileClose with no arguments closes every open file, not only file 14.
        FileClose()
        grdGrid.ReadOnly = True
        grdGrid.Enabled = True

    End Sub
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Me.Close()
    End Sub
    Private Sub grdGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DoubleClick

        Dim intRow As Integer
        Dim intCel As Integer

        intCel = Me.grdGrid.CurrentCell.ColumnIndex
        intRow = Me.grdGrid.CurrentCell.RowIndex

        gstrCode = CStr(Me.grdGrid.Rows(intRow).Cells(0).Value)
        gintRecode = CInt(Me.grdGrid.Rows(intRow).Cells(2).Value)
        Me.Close()
    End Sub
    Private Sub grdGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdGrid.KeyDown
        ' Enter reuses the double-click handler, so both ways of choosing a row give the same
        ' result.
        If e.KeyCode = System.Windows.Forms.Keys.Return Then Call grdGrid_DoubleClick(sender, e)
    End Sub
End Class
