''' <summary>
''' Lets the user search a random-access product file for records whose name contains the typed
''' text, list the matches in a grid, and pick one, which is stored in gstrCode and gintRecode
''' before the form closes. F3 reads the file twice. The first pass filters the records and collects
''' their numbers and numeric codes, calling gcoSort after each match. The second pass fills the
''' grid in the order given by gintJunban(gintJuni(p)), with the record number in column 2.
''' Double-click and the F9 Excel export both rely on that column. mblnStop is shared between the
''' long loops and F1 or closing, which only request a stop while a progress bar is visible.
''' </summary>
Public Class frmSyohin_h

    ''' <summary>
    ''' Stop request flag, set by F1 or closing while pbrProg1 is visible, and polled by the F3 and
    ''' F9 loops after DoEvents.
    ''' </summary>
    Private mblnStop As Boolean

    Private Sub frmSyohin_h_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The grid stays empty and disabled until a search returns at least one row.
        grdGrid.AllowUserToAddRows = False

        grdGrid.RowCount = 0

        mblnStop = False

        grdGrid.Enabled = False

    End Sub

    Private Sub frmSyohin_h_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Leaves the input box empty for the next time this form is shown.
        txtInput.Text = ""
        txtInput.Focus()

    End Sub

    Private Sub frmSyohin_h_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While a search or export runs, closing only requests a stop, as F1 does.
        If pbrProg1.Visible Then mblnStop = True : e.Cancel = True
    End Sub

    Private Sub frmSyohin_h_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F3 and F9 are routed only while their buttons are visible, and both buttons are hidden
        ' during a run, so the keys cannot restart a search or export that is already running.
        If e.KeyCode = Keys.F1 Then _
        Call btnF1_Click(sender, e)
        If e.KeyCode = Keys.F3 And btnF3.Visible Then _
        Call btnF3_Click(sender, e)
        If e.KeyCode = Keys.F9 And btnF9.Visible Then _
        Call btnF9_Click(sender, e)

    End Sub

    Private Sub frmSyohin_h_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marks Enter as handled so the key press is not processed further.
        If e.KeyChar = Chr(13) Then e.Handled = True

    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        ' The same key either cancels running work or closes the form, depending on whether a
        ' progress bar is showing.
        If pbrProg1.Visible Then mblnStop = True _
        Else Me.Close()

    End Sub

    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus

        lblHelpMsg.Text = "検索する文字を入力して下さい。"

    End Sub

    Private Sub grdGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DoubleClick

        Dim col As Integer
        Dim row As Integer

        col = grdGrid.CurrentCell.ColumnIndex
        row = grdGrid.CurrentCell.RowIndex

        ' Column 0 holds the trimmed code and column 2 the record number, which Val turns into a
        ' number for gintRecode.
        gstrCode = grdGrid.Item(0, row).Value
        gintRecode = Val(grdGrid.Item(2, row).Value)

        Me.Close()

    End Sub

    Private Sub grdGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdGrid.KeyDown

        If e.KeyCode = Keys.Enter Then _
        Call grdGrid_DoubleClick(sender, e)

    End Sub

    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click

        Dim j As Integer ' レコード番号カウンタ
        Dim p As Integer        '行カウンタ

        ' Locks the inputs and hides F3 and F9 for the duration, leaving F1 as the only way to
        ' stop.
        mblnStop = False

        txtInput.Enabled = False
        txtInput.BackColor = txtInput.BackColor
        chkDel.Enabled = False
        btnF3.Visible = False
        btnF9.Visible = False
        btnF1.Focus()

        lblHelpMsg.Text = "表示中・・・"
        pbrProg1.Visible = True
        pbrProg2.Visible = True
        pbrProg1.Value = 0
        pbrProg2.Value = 0

        grdGrid.Enabled = False
        ' Lets the disabled controls and progress bars repaint before the file is read.
        My.Application.DoEvents()

        grdGrid.RowCount = 0
        gintSortKensu = 0

        FileOpen(14, gDbSyohin, OpenMode.Random, , , Len(gudtSyohinTmp))

        ' The record count is the file length divided by the record length, so a 600-byte file
        ' with 60-byte records gives 10 records, read as numbers 1 to 10.
        If LOF(14) / Len(gudtSyohinTmp) > 0 Then

            pbrProg1.Maximum = LOF(14) / Len(gudtSyohinTmp)

            j = 0
            Do Until j = LOF(14) / Len(gudtSyohinTmp)

                j = j + 1
                pbrProg1.Value = j

                gudtSyohinTmp.strCode = ""
                gudtSyohinTmp.strNa = ""
                FileGet(14, gudtSyohinTmp, j)
                Dim check As Boolean
                check = False
                ' An empty search text makes InStr return 1, so every record with a non-blank name
                ' matches.
                Dim k As Integer = InStr(gudtSyohinTmp.strNa, Trim(txtInput.Text))

                ' A record is skipped if its name is blank, starts with a zero character, or does
                ' not contain the search text.
                If Trim(gudtSyohinTmp.strNa) = "" Or Asc(gudtSyohinTmp.strNa) = 0 Or k = 0 Then _
                check = True
                ' Unless chkDel is checked, records whose code is blank or starts with a zero
                ' character are also excluded.
                If Not chkDel.Checked And Asc(gudtSyohinTmp.strCode) = 0 Then _
                check = True
                If Not chkDel.Checked And Trim(gudtSyohinTmp.strCode) = "" Then _
                check = True

                If check = False Then

                    ' The arrays are 1-based, and index 0 is never filled here.
                    gintSortKensu = gintSortKensu + 1
                    'メモリーの確保（１アップ）
                    ReDim Preserve gdblHikaku(gintSortKensu)
                    ReDim Preserve gdblTemp(gintSortKensu)
                    ReDim Preserve gintJuni(gintSortKensu)
                    ReDim Preserve gintJunban(gintSortKensu)
                    gintJunban(gintSortKensu) = j
                    gdblHikaku(gintSortKensu) = Val(gudtSyohinTmp.strCode)

                    ' gcoSort is called after every match, using the numeric code in gdblHikaku as
                    ' the key.
                    Call gcoSort()

                    My.Application.DoEvents()
                    ' The stop flag is checked only after a matching record, so a stop request
                    ' takes effect at the next match.
                    If mblnStop Then GoTo STOP_END
                End If

            Loop

        End If

        FileClose(14)

        If gintSortKensu > 0 Then

            pbrProg2.Maximum = gintSortKensu

            ' Second pass: the matched records are reread by number in sorted order to fill the
            ' grid.
            FileOpen(14, gDbSyohin, OpenMode.Random, , , Len(gudtSyohinTmp))

            j = 0
            For p = 1 To gintSortKensu

                pbrProg2.Value = p

                gudtSyohinTmp.strCode = ""
                gudtSyohinTmp.strNa = ""

                FileGet(14, gudtSyohinTmp, gintJunban(gintJuni(p)))

                j = j + 1

                grdGrid.RowCount = grdGrid.RowCount + 1
                grdGrid.Item(0, j - 1).Value = Trim(gudtSyohinTmp.strCode)
                grdGrid.Item(1, j - 1).Value = Trim(gudtSyohinTmp.strNa)
                ' The record number is kept in column 2 so that selection and export can reread
                ' the full record.
                grdGrid.Item(2, j - 1).Value = gintJunban(gintJuni(p))
                My.Application.DoEvents()
                If mblnStop Then GoTo STOP_END

            Next

            FileClose(14)

            grdGrid.AllowUserToAddRows = False

            grdGrid.ReadOnly = True

            btnF9.Visible = True

        Else

            btnF9.Visible = False

        End If

        pbrProg1.Visible = False
        pbrProg2.Visible = False

        If grdGrid.RowCount > 0 Then
            grdGrid.Enabled = True
            lblHelpMsg.Text = "データを選択して下さい。"
            grdGrid.Focus()
        Else
            lblHelpMsg.Text = "検索ボタン押下で検索できます。"
        End If

        txtInput.Enabled = True
        chkDel.Enabled = True
        btnF3.Visible = True

        Exit Sub

' Reached when a stop is requested, and keeps whatever rows were already added to the grid.
STOP_END:
        FileClose(14)

        txtInput.Enabled = True
        chkDel.Enabled = True
        btnF3.Visible = True

        pbrProg1.Visible = False
        pbrProg2.Visible = False

        If grdGrid.RowCount > 0 Then
            grdGrid.Enabled = True
            lblHelpMsg.Text = "データを選択して下さい。"
            grdGrid.Focus()
        Else
            lblHelpMsg.Text = "検索ボタン押下で検索できます。"
        End If

    End Sub

    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click

        ' Any runtime error goes to STOP_END, which shows strMsg.
        On Error GoTo STOP_END

        ' The guard applies when the handler is called directly while the button is hidden.
        If btnF9.Visible = False Then txtInput.Focus() : Exit Sub

        Dim strMsg As String
        Dim strMotoEXCEL As String '元ファイル
        Dim strSakiEXCEL As String '先ファイル
        Dim appExcel As Microsoft.Office.Interop.Excel.Application
        Dim bookExcel As Microsoft.Office.Interop.Excel.Workbook
        Dim sheetExcel As Microsoft.Office.Interop.Excel.Worksheet

        If MsgBox("表示中のデータをEXCELに出力します。", vbYesNo, "確認") = MsgBoxResult.Yes Then

            lblHelpMsg.Text = "処理中"

            mblnStop = False
            btnF3.Visible = False
            btnF9.Visible = False
            pbrProg1.Visible = True
            pbrProg1.Value = 0
            btnF1.Focus()

            My.Application.DoEvents()

            ' Any runtime error jumps to STOP_END with this text until the book is open. This text
            ' also tells STOP_END not to close Excel.
            strMsg = "既にＥＸＣＥＬが起動しています。"

            strMotoEXCEL = gstrMfd & "商品情報Tmp.xlsx"
            strSakiEXCEL = gstrExcelDrv & "商品リスト.xlsx"

            ' Output goes to a copy of the template, so the template itself is never written.
            FileCopy(strMotoEXCEL, strSakiEXCEL)

            appExcel = CreateObject("Excel.Application")

            bookExcel = appExcel.Workbooks.Open(strSakiEXCEL)
            sheetExcel = bookExcel.Worksheets(1)
            ' Once the book is open, an error is no longer Excel's start and Excel is closed.
            strMsg = "エラー"
            sheetExcel.Select()

            Dim i As Integer
            Dim y As Integer
            Dim x As Integer = 4
            Dim z As Integer

            ' z is the last grid row index, so the loop runs zero times when the grid is empty.
            z = grdGrid.RowCount - 1

            FileOpen(14, gDbSyohin, OpenMode.Random, , , Len(gudtSyohinTmp))
            pbrProg1.Maximum = z
            For i = 0 To z
                pbrProg1.Value = i
                ' y is the record number kept in grid column 2, and rows where it is 0 or less are
                ' not written.
                y = grdGrid.Item(2, i).Value

                If y > 0 Then
                    gudtSyohinTmp.strCode = ""
                    gudtSyohinTmp.strNa = ""
                    FileGet(14, gudtSyohinTmp, y)

                    ' x starts at 4 and is increased before each write, so data begins on sheet
                    ' row 5. After 3 records x is 7.
                    x = x + 1
                    ' The leading apostrophe makes Excel store the code and name as text, which
                    ' keeps leading zeros.
                    sheetExcel.Range("A" & x).Value = "'" & Trim(gudtSyohinTmp.strCode)
                    sheetExcel.Range("B" & x).Value = "'" & Trim(gudtSyohinTmp.strNa)
                    ' For example, a price of 1234.5 becomes the text 1,234.5.
                    sheetExcel.Range("C" & x).Value = Format(gudtSyohinTmp.dblUtanka, "###,##0.0")

                End If

                My.Application.DoEvents()
                If mblnStop Then

                    strMsg = "処理を中断しました。"
                    GoTo STOP_END

                End If
            Next

            FileClose(14)

            ' Borders cover row 4 through the last data row, for example A4:C7 for three records.
            ' Nothing is bordered when no record was written.
            If x > 4 Then

                sheetExcel.Range("A4:C" & x).Select()

                With appExcel.Selection

                    With .Borders(gcxlEdgeLeft)
                        .Weight = gcxlThin
                    End With

                    With .Borders(gcxlEdgeTop)
                        .Weight = gcxlThin
                    End With

                    With .Borders(gcxlEdgeBottom)
                        .Weight = gcxlThin
                    End With

                    With .Borders(gcxlEdgeRight)
                        .Weight = gcxlThin
                    End With

                    With .Borders(gcxlInsideVertical)
                        .Weight = gcxlThin
                    End With

                    With .Borders(gcxlInsideHorizontal)
                        .Weight = gcxlHairline
                    End With

                End With

            End If

            sheetExcel.Select()
            sheetExcel.Range("A4").Select()

            ' The book is saved, then Excel is left open and visible for the user, and only the
            ' local references are dropped.
            bookExcel.Save()

            appExcel.Visible = True

            appExcel = Nothing
            bookExcel = Nothing
            sheetExcel = Nothing

        End If

        btnF3.Visible = True
        btnF9.Visible = True
        pbrProg1.Visible = False

        lblHelpMsg.Text = "データを選択して下さい。"
        grdGrid.Focus()

        Exit Sub

STOP_END:
        ' FileClose with no arguments closes every open file, including file 14 if the error
        ' happened inside the loop.
        FileClose()
        MsgBox(strMsg, MsgBoxStyle.Critical)
        ' With the startup message, the book was never opened, so there is nothing to close.
        ' Otherwise the book is closed without saving and Excel quits.
        If strMsg <> "既にＥＸＣＥＬが起動しています。" Then
            appExcel.DisplayAlerts = False
            bookExcel.Close()
            appExcel.Application.Quit()
            bookExcel = Nothing
            sheetExcel = Nothing
            appExcel = Nothing
        End If

        btnF3.Visible = True
        btnF9.Visible = True
        pbrProg1.Visible = False

        lblHelpMsg.Text = "データを選択して下さい。"
        grdGrid.Focus()

    End Sub

End Class
