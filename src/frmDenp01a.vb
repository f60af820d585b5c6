''' <summary>
''' A search dialog for sales slips. Three boxes take a customer code, a date prefix and text to
''' find in the remark, and F3 scans the slip file to fill the grid with matching rows. Picking a
''' row puts that slip's record number into the shared gstrCode and gintRecode and closes the form,
''' so the caller can read them. The focus handlers share mctlControl, mstrChangeInput and
''' mblnChangeInput so that an edit is kept only when Enter commits it. While the progress bar
''' shows, F1 or closing only sets mblnStop, which the scan checks after each record.
''' </summary>
Public Class frmDenp01a
    ''' <summary>
    ''' Control that last had focus, recorded by mResetGotFocus; its text is put back if focus
    ''' leaves without an Enter.
    ''' </summary>
    Private mctlControl As Control
    Private mctlInput(3) As TextBox
    ''' <summary>
    ''' Position of the current box in mctlInput, taken from the last character of its name, so
    ''' "txtInput2" gives 2; the Left and Right arrows step from it.
    ''' </summary>
    Private mintIndex As Integer
    Private mstrChangeInput As String
    ''' <summary>
    ''' True after Enter, which keeps the edited text; False restores mstrChangeInput on the next
    ''' focus change.
    ''' </summary>
    Private mblnChangeInput As Boolean
    ''' <summary>
    ''' Set to 1 when the customer box gets focus, so a later GotFocus with a non-empty gstrCode
    ''' copies the lookup result into that box.
    ''' </summary>
    Private mintHelpScn As Integer
    Private mblnStop As Boolean     '2007/02/13
    ''' <summary>
    ''' Customer master record number from gintTokui; 0 means the scan does not filter by customer.
    ''' </summary>
    Private mintTokui As Integer     '2007/02/22

    Private Sub frmDenp01a_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        '***** 全てのTextBoxをインデックスで扱えるように初期処理を行う *****
        For i = 0 To 3
            mctlInput(i) = New TextBox      '画面上コントロール配列を、変数上の コントロール配列に変換
        Next i
        mctlInput(0) = Me.txtInput0  'Add
        mctlInput(1) = Me.txtInput1  'Add
        mctlInput(2) = Me.txtInput2  'Add

        ' The three form boxes share one GotFocus and one KeyDown routine through these handlers.
        For i = 0 To 3
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
        Next i

        ' Starting True means the first mResetGotFocus writes nothing back to an earlier control.
        mblnChangeInput = True

        Me.grdGrid.AllowUserToAddRows = False    '2007/01/10

        mblnStop = False            '2007/02/19


    End Sub

    Private Sub frmDenp01a_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks a carriage return as handled so it is not processed as a typed character.
        If e.KeyChar = vbCr Then e.Handled = True
    End Sub

    Private Sub frmDenp01a_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' While a search runs, closing only requests a stop, as F1 does.
        If pbrProg1.Visible Then
            mblnStop = True
            e.Cancel = True
        End If
    End Sub

    Private Sub frmDenp01a_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim strStock As String, intI As Integer
        ' gstrCode is held aside and restored at the end, so that the GotFocus fired by
        ' txtInput0.Focus() cannot consume a row selection made by grdGrid_DoubleClick.
        strStock = gstrCode
        gstrCode = ""

        grdGrid.Enabled = False
        ' Clears the boxes and the customer filter so the form starts empty if it is shown again.
        For intI = 0 To 2   'ADD (2ndテキストボックス項目追加により)
            mctlInput(intI).Text = ""
            mctlInput(intI).Enabled = True
        Next intI       'ADD
        lblTokui.Text = ""      'Add 2007/02/22
        mintTokui = 0           'Add 2007/02/22
        txtInput0.Focus()
        gstrCode = strStock
    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Call mResetGotFocus(sender, e)

        '***** カーソルをフィールドに戻す処理を全てスキップする為のサブルーチン *****
        If gstrCode <> "" And mintHelpScn > 0 Then
            ' A lookup result is waiting. Mode 1 copies it into the customer box, and the shared
            ' values are cleared so this branch runs only once. The Enter sent afterwards lets
            ' mctlInput_KeyDown resolve the customer as if the code had been typed.
            If mintHelpScn = 1 Then txtInput0.Text = gstrCode
            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0
            My.Application.DoEvents()

            '【以下の行の謎】
            SendKeys.Send("{ENTER}")

        Else
            ' Otherwise show help for the box that got focus; only the customer box shows F5 and
            ' arms mintHelpScn.
            If CType(sender, TextBox).Name = "txtInput0" Then    '得意先
                lblHelpMsg.Text = "表示する売上先を得意先コードで入力して下さい。"
                Me.btnF5.Visible = True
                mintHelpScn = 1
            End If

            If CType(sender, TextBox).Name = "txtInput1" Then    '日付
                lblHelpMsg.Text = "日付を入力して下さい。"
                Me.btnF5.Visible = False
            End If


            If CType(sender, TextBox).Name = "txtInput2" Then    '品名・摘要
                lblHelpMsg.Text = "品名・摘要を入力して下さい。"
                Me.btnF5.Visible = False
            End If

            ' Any return to the inputs clears and disables the grid so an old result cannot be
            ' picked, and F1 closes the form again.
            grdGrid.RowCount = 0        '2007/02/13
            grdGrid.Enabled = False
            btnF1.Text = "終了(F1)"
            btnF3.Visible = True

            If CType(sender, TextBox).Name = "txtInput2" Then
                mctlInput(2).SelectionStart = Len(mctlInput(2).Text)
            Else
                Dim hoji As String = ActiveControl.Text
                ActiveControl.Text = ""
                ActiveControl.Text = hoji
            End If

        End If

    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        '***** キーが入力されたことでブランク文字列に変更されたテキストボックスに(Resetされる前の)内容を反映させる *****
        If e.KeyCode = Keys.Enter Then
            ' Setting True before the focus moves means the mResetGotFocus run by the next box
            ' keeps this box's text. Leaving by arrow or click keeps it False, and the old text
            ' comes back.
            mblnChangeInput = True
            Select Case ActiveControl.Name      ' Add n = 3 から 2 に変更
                Case "txtInput0"     'Add
                    ' gintTokui turns the typed code into a record number, and the box and label
                    ' are then refilled from gudtUTokui.
                    mintTokui = gintTokui(Trim(txtInput0.Text)) '得意先コードから得意先マスタレコードナンバーを取得
                    txtInput0.Text = Trim(gudtUTokui.strCode)    '得意先マスタレコードナンバーから得意先コードを取得
                    lblTokui.Text = Trim(gudtUTokui.strNa)       '得意先マスタレコードナンバーから得意先名を取得
                    ' Enter cycles the boxes 0, 1, 2 and back to 0.
                    mctlInput(1).Focus()
                Case "txtInput1" '   Add
                    mctlInput(2).Focus()
                Case "txtInput2" ' Add
                    mctlInput(0).Focus()
            End Select
        End If


        '***** カーソルキーで左のデータに移動する *****
        If e.KeyCode = Keys.Left Then
            ' Left leaves a box only when the caret is at the start with nothing selected; from
            ' box 0 it wraps to box 2.
            If mctlInput(mintIndex).SelectionStart = 0 _
            And mctlInput(mintIndex).SelectionLength = 0 Then
                If mintIndex = 0 Then
                    mintIndex = 2 'Add
                Else
                    mintIndex = mintIndex - 1 'Add
                End If
                mctlInput(mintIndex).Focus()
            End If
        End If

        '***** カーソルキーで右のデータに移動する *****
        If e.KeyCode = Keys.Right Then
            ' Right leaves a box only when the caret sits after the last character; from box 2 it
            ' wraps to box 0.
            If mctlInput(mintIndex).SelectionStart = Len(mctlInput(mintIndex).Text) Then
                If mintIndex = 2 Then 'ADD 3から2に変更
                    mintIndex = 0 'Add
                Else
                    mintIndex = mintIndex + 1 'Add
                End If
                mctlInput(mintIndex).Focus()
            End If
        End If

        '***** カーソルキーで上のデータに移動する *****
        If e.KeyCode = Keys.Up Then
            ' Up and Down cycle by control name; mintIndex follows when mResetGotFocus runs for
            ' the box that gets focus.
            If ActiveControl.Name = "txtInput0" Then '0
                txtInput2.Focus()
                Exit Sub
            End If

            If ActiveControl.Name = "txtInput1" Then '1
                txtInput0.Focus()
                Exit Sub
            End If

            If ActiveControl.Name = "txtInput2" Then '2
                txtInput1.Focus()
                Exit Sub
            End If
        End If

        '***** カーソルキーで下のデータに移動する *****
        If e.KeyCode = Keys.Down Then
            If ActiveControl.Name = "txtInput0" Then '0
                txtInput1.Focus()
                Exit Sub
            End If

            If ActiveControl.Name = "txtInput1" Then '1
                txtInput2.Focus()
                Exit Sub
            End If

            If ActiveControl.Name = "txtInput2" Then   '2
                txtInput0.Focus()
                Exit Sub
            End If

        End If

        '***** Escが入力されたテキストボックスをブランクにする *****
        If e.KeyCode = Keys.Escape Then
            ' The cleared text stays only if Enter follows; otherwise the next focus change
            ' restores the saved text.
            ActiveControl.Text = ""
        End If
    End Sub 'Add

    Private Sub frmDenp01a_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F3 and F5 act only while their buttons are visible. Focus moves to the button first so
        ' its GotFocus runs mResetGotFocus before the click logic.
        If e.KeyCode = Keys.F1 Then
            btnF1_Click(sender, e)
        End If

        If e.KeyCode = Keys.F3 And btnF3.Visible Then
            btnF3.Focus()
            btnF3_Click(sender, e)
        End If

        If e.KeyCode = Keys.F5 And btnF5.Visible Then
            btnF5.Focus()
            btnF5_Click(sender, e)
        End If

    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' During a scan F1 only asks the loop in btnF3_Click to stop; the form stays open.
        If pbrProg1.Visible Then
            '2007/02/13  検索中なら、検索中止.そうでないなら、フォームを閉じる処理を続行させる
            mblnStop = True

GoTo Sub_Exit
        End If

        'ADD START
        If Me.grdGrid.Enabled = False Then
            ' No result list is active, so F1 closes the form. Otherwise it returns to the inputs.
            Me.Close()

        Else

            Dim intI As Integer
            For intI = 0 To 2
                mctlInput(intI).Enabled = True
            Next intI
            txtInput0.Focus()
        End If

        'ADD END 2007/01/10
Sub_Exit:
    End Sub

    Private Sub grdGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DoubleClick
        Dim intCol As Integer, intRow As Integer

        intCol = grdGrid.CurrentCell.ColumnIndex
        intRow = grdGrid.CurrentCell.RowIndex

        ' Column 6 holds intDenRec, and the caller receives it both as text and as an integer.
        gstrCode = grdGrid.Item(6, intRow).Value
        gintRecode = CInt(Val(grdGrid.Item(6, intRow).Value))
        Me.Close()
    End Sub

    Private Sub grdGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdGrid.KeyDown
        ' Enter in the grid selects the current row the same way a double-click does.
        If e.KeyCode = Keys.Enter Then
            grdGrid_DoubleClick(sender, e)
        End If
    End Sub


    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim intRow As Integer, strDate As String, FP As Double, strDate8 As String 'ADD 2007/02/22
        Dim intI As Integer, intPos As Integer
        Dim blnData As Boolean  'ADD

        ' Clears any stop request left over from an earlier scan.
        mblnStop = False

        grdGrid.Enabled = False
        btnF1.Focus()
        btnF1.Text = "中止(F1)"
        btnF3.Visible = False
        Me.btnF5.Visible = False

        'Add
        For intI = 0 To 2
            ' The boxes stay disabled until the scan ends or is stopped.
            mctlInput(intI).Enabled = False
            mctlInput(intI).BackColor = mctlInput(intI).BackColor
        Next intI
        lblHelpMsg.Text = "処理中・・・"        ' Change (データ検索中です。お待ちください。 から変更)
        ' DoEvents lets the label repaint before the file work starts.
        My.Application.DoEvents()       ' Change DoEvents から変更

        ' The date text is compared as a prefix of the gstrDate8 text, so a shorter entry matches
        ' a wider range of dates.
        strDate = Trim(txtInput1.Text)
        intI = 0
        intRow = 0

        'ファイルオープン
        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        grdGrid.RowCount = 0        'Add

        ' An empty slip file skips the loop, and the input boxes are enabled again below.
        If LOF(4) / Len(gudtUriDen) > 0 Then
            pbrProg1.Visible = True
            pbrProg1.Maximum = LOF(4) / Len(gudtUriDen)

            ' Records are numbered from 1, so intI is raised before each FileGet.
            Do Until intI = LOF(4) / Len(gudtUriDen)
                intI = intI + 1
                pbrProg1.Value = intI

                gudtUriDen.strTeki = ""

                'ファイル読み込み
                FileGet(4, gudtUriDen, intI)

                ' blnData True means skip the record. The record is skipped when the customer or
                ' billing number is 0, when a customer is set and does not match, when intSyo is
                ' negative, when the remark is blank, starts with character 0 or lacks the search
                ' text, or when the date prefix differs.
                blnData = False
                If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then    'Add
                    blnData = True
                End If

                '得意先指定がある時
                If mintTokui > 0 And mintTokui <> gudtUriDen.intTokui Then
                    blnData = True  ' 得意先指定が有り、紐付く得意先と一致しない場合
                End If

                If gudtUriDen.intSyo < 0 Then
                    blnData = True
                End If

                '品名・摘要の条件があればそれに該当しないものは読まない
                intPos = InStr(gudtUriDen.strTeki, Trim(txtInput2.Text), vbBinaryCompare)

                If Trim(gudtUriDen.strTeki) = "" Or Asc(gudtUriDen.strTeki) = 0 Or intPos = 0 Then blnData = True

                strDate8 = gstrDate8(gudtUriDen.intHi1)

                If Microsoft.VisualBasic.Left(strDate8, Len(strDate)) <> strDate Then blnData = True

                If blnData = False Then
                    intRow = intRow + 1
                    grdGrid.RowCount = grdGrid.RowCount + 1
                    grdGrid.Item(0, intRow - 1).Value = strDate8
                    If gudtUriDen.intTokui = 0 Then
                        gudtUTokui.strNa = "削除された伝票です。"
                    Else
                        gudtUTokui.strNa = ""
                        FileGet(1, gudtUTokui, gudtUriDen.intTokui)
                    End If
                    grdGrid.Item(1, intRow - 1).Value = Trim(gudtUTokui.strNa)
                    grdGrid.Item(2, intRow - 1).Value = Trim(gudtUriDen.strTeki)
                    'セルの書式を右詰めにするときはGrid.ColumnにDataGridViewCellStyleオブジェクトを入力する必要あり

                    If gudtUriDen.sngSuryo = Fix(gudtUriDen.sngSuryo) Then
                        grdGrid.Item(3, intRow - 1).Value = Format(gudtUriDen.sngSuryo, "###,###")
                    Else
                        grdGrid.Item(3, intRow - 1).Value = Format(gudtUriDen.sngSuryo, "###,##0.0")
                    End If
                    If gudtUriDen.dblUtanka = Fix(gudtUriDen.dblUtanka) Then
                        grdGrid.Item(4, intRow - 1).Value = Format(gudtUriDen.dblUtanka, "###,###")
                    Else
                        grdGrid.Item(4, intRow - 1).Value = Format(gudtUriDen.dblUtanka, "###,##0.0")
                    End If

                    ' The amount is pushed away from zero by srtHasu/10 plus 0.009 and then
                    ' truncated. With srtHasu 5, 3 × 10.5 = 31.5 becomes 32.009 and then 32, and
                    ' −31.5 becomes −32. With srtHasu 0, 31.5 becomes 31.
                    If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                        FP = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009) 'ADD 2007/02/09
                    Else
                        FP = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                    End If
                    grdGrid.Item(5, intRow - 1).Value = Format(FP, "###,###")
                    ' grdGrid_DoubleClick reads this column.
                    grdGrid.Item(6, intRow - 1).Value = gudtUriDen.intDenRec
                    If gudtUriDen.intSeikyu = 0 Then
                        gudtUTokuiTmp.strNa = "削除された伝票です"
                    Else
                        gudtUTokuiTmp.strNa = ""
                        ' The billing customer is read into gudtUTokuiTmp, so gudtUTokui still
                        ' holds the customer already written to column 1.
                        FileGet(1, gudtUTokuiTmp, gudtUriDen.intSeikyu)
                    End If
                    grdGrid.Item(7, intRow - 1).Value = Trim(gudtUTokuiTmp.strNa)
                End If

                ' DoEvents lets btnF1_Click and FormClosing run during the loop and set mblnStop.
                My.Application.DoEvents()

                '2007/02/13   検索中止判定
                If mblnStop Then GoTo Sub_Exit

            Loop

            grdGrid.AllowUserToAddRows = False
        End If
        '終了処理
        FileClose()

        grdGrid.ReadOnly = True
        pbrProg1.Visible = False

        ' When rows were found, focus moves to the grid for selection; otherwise the input boxes
        ' are enabled again.
        If intRow > 0 Then
            lblHelpMsg.Text = "データを選択して下さい。"
            grdGrid.Enabled = True
            grdGrid.Focus()
        Else
            grdGrid.Enabled = False
            For intI = 0 To 2
                mctlInput(intI).Enabled = True
            Next intI
            txtInput0.Focus()
        End If

        Exit Sub

' On a stop, the rows found so far stay selectable, and the files are closed as on the normal
' path.
Sub_Exit:
        '終了処理
        FileClose()

        pbrProg1.Visible = False
        If intRow > 0 Then
            grdGrid.Enabled = True
            lblHelpMsg.Text = "データを選択して下さい。"
            grdGrid.Focus()
        Else
            grdGrid.Enabled = False
            For intI = 0 To 2
                mctlInput(intI).Enabled = True
            Next intI
            txtInput0.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Runs before any box or button handles its focus. If the previous control was a box and Enter
    ''' did not commit it, that box gets back the text it had on entry. The routine then stores the
    ''' new control, its index if it is a box, and its current text.
    ''' </summary>
    Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        '***** 入力とコントロール保持を常に１つ前のコントロールと連動させる *****

        '***** ブランクに変更されたテキストボックスの内容を入力が無かったと認識させる *****
        If TypeOf mctlControl Is TextBox Then
            If mblnChangeInput = False Then mctlControl.Text = mstrChangeInput '通常動作
        End If

        '***** TextBoxのフォーカスを取得していた時、次にフォーカスを取得するコントロールのインデックスを保持させる *****
        If TypeOf Me.ActiveControl Is TextBox Then mintIndex = CInt(Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1))) '通常動作

        '***** 現在のフォーカスコントロールを保持(次にフォーカスを外される時に自動リセットされる) *****
        mctlControl = Me.ActiveControl

        '***** フォーカスを取得する前の内容をあらかじめ自動保持させる *****
        mstrChangeInput = Me.ActiveControl.Text

        '***** 入力を許可状態にする *****
        mblnChangeInput = False
    End Sub

    Private Sub btnF1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.GotFocus
        ' Buttons share this bookkeeping, so moving to a button also restores an uncommitted box.
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        If btnF5.Visible = False Then Exit Sub
        ' The lookup is modal. Focusing txtInput0 afterwards fires mctlInput_GotFocus, which picks
        ' up gstrCode if the lookup set it.
        frmUTokui_h.ShowDialog()
        txtInput0.Focus()
    End Sub
End Class
