''' <summary>
''' Maintains product master records (code, name, unit price) held in the random-access file
''' gDbSyohin, which is read and written through the shared gudtSyohin structure with record length
''' Len(gudtSyohin). The user enters a code first, and Enter scans the file for it: a match is
''' loaded for editing, otherwise a new record is prepared at the end of the file. mintRecode holds
''' that record number until F1 writes the record back and resets it to 0. The GotFocus handler
''' switches button captions, visibility and help text according to whether a record is open, and
''' the form's KeyDown handler fires only visible buttons. The price box builds its value keystroke
''' by keystroke in mstrSuji and redisplays it with formatting.
''' </summary>
Public Class frmMaster02

    ''' <summary>
    ''' The code, name and price boxes, in that order; handlers index this array with the focused
    ''' control's TabIndex, so those TabIndex values must be 0, 1 and 2.
    ''' </summary>
    Private mctlInput(2) As TextBox
    ''' <summary>
    ''' Unformatted text of the price typed so far, such as "-1234.5", kept apart from the
    ''' comma-formatted box text.
    ''' </summary>
    Private mstrSuji As String
    ''' <summary>
    ''' 1-based record number in gDbSyohin of the record being edited. 0 means no record is open,
    ''' and LOF / record length + 1 means a new record will be appended.
    ''' </summary>
    Private mintRecode As Integer


    Private Sub frmMaster02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        '画面入力ｺﾝﾄﾛｰﾙの設定()
        For i = 0 To 2
            mctlInput(i) = New TextBox
        Next i
        mctlInput(0) = txtInput00
        mctlInput(1) = txtInput01
        mctlInput(2) = txtInput02

        ' The same three handlers serve all boxes and branch on the sender's or active control's
        ' name.
        For i = 0 To 2
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
            AddHandler mctlInput(i).KeyPress, AddressOf mctlInput_KeyPress
        Next i

        mintRecode = 0

    End Sub

    Private Sub frmMAster02_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intIdx As Integer

        ' Read before any focus change below, so later steps use the index of the box that
        ' received focus.
        intIdx = Me.ActiveControl.TabIndex

        If CType(sender, TextBox).Name = "txtInput00" Then
            ' While a record is open, returning to the code box only asks for a corrected code and
            ' skips the reload logic.
            If mintRecode = 0 Then
                btnF6.Visible = False
            Else
                btnF6.Visible = True
                lblHelpMsg.Text = "コードを修正して下さい。"
                Exit Sub
            End If
            ' gintRecode > 0 requests that this record number be loaded; it is taken into
            ' mintRecode and cleared so it loads only once.
            If gintRecode > 0 Then
                FileOpen(1, gDbSyohin, OpenMode.Random, , , Len(gudtSyohin))
                mintRecode = gintRecode
                gintRecode = 0
                gSyohinStrClear()
                FileGet(1, gudtSyohin, mintRecode)
                FileClose()

                lblEdit.Text = "編集"
                txtInput00.Text = Trim(gudtSyohin.strCode)
                mSetDataText()
                mctlInput(1).Focus()
                Exit Sub
            Else
                lblHelpMsg.Text = "コードを入力して下さい。"
                lblEdit.Text = ""
                btnF1.Text = "終了(F1)"
                btnF5.Visible = True
                btnF3.Visible = False
            End If

        Else
            btnF1.Text = "登録(F1)"
            btnF5.Visible = False
            btnF3.Visible = True
            btnF6.Visible = True
            ' Any field other than the code requires an open record; with mintRecode = 0, focus is
            ' sent back to the code box.
            lblCunt.Text = Trim(mintRecode)
            If mintRecode = 0 Then
                txtInput00.Focus()
            End If
        End If

        If CType(sender, TextBox).Name = "txtInput01" Then
            lblHelpMsg.Text = "商品名を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput02" Then
            lblHelpMsg.Text = "売上単価を入力して下さい。"
        End If

        ' The code and price boxes select all and restart the price buffer, while the name box
        ' places the caret at the end.
        If intIdx < 1 Or intIdx > 1 Then
            mctlInput(intIdx).SelectAll()
            mstrSuji = ""
        Else
            mctlInput(intIdx).SelectionStart = Len(mctlInput(intIdx).Text)

        End If

    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim i As Integer
        Dim intIdx As Integer


        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            intIdx = Me.ActiveControl.TabIndex
        End If

        If e.KeyCode = Keys.Enter Then
            Select Case Me.ActiveControl.Name
                Case "txtInput00"
                    With mctlInput(0)
                        ' F6 is hidden exactly when no record is open (see GotFocus), so this
                        ' branch looks up a code and the other branch validates a changed code.
                        If Not btnF6.Visible Then
                            If Trim(mctlInput(0).Text) = "" Then Exit Sub
                            Dim blnOK As Boolean = False
                            '商品マスター固有の処理(更新中のデータ)
                            FileOpen(3, gDbSyohin, OpenMode.Random, , , Len(gudtSyohin))
                            mintRecode = 0
                            ' Linear scan of every record; the count is file length divided by
                            ' record length, so 3 records of length L give LOF = 3L and the loop
                            ' reads records 1 to 3.
                            Do While mintRecode < (LOF(3) / (Len(gudtSyohin)))
                                mintRecode = mintRecode + 1
                                gSyohinStrClear()
                                FileGet(3, gudtSyohin, mintRecode)

                                If (Trim(mctlInput(0).Text) = Trim(gudtSyohin.strCode)) Then
                                    blnOK = True
                                    Exit Do
                                End If
                            Loop

                            If Not blnOK Then
                                ' No match: point past the last record so F1 appends, e.g. 3
                                ' existing records give mintRecode = 4.
                                mintRecode = LOF(3) / Len(gudtSyohin) + 1
                                gSyohinStrClear()
                                gudtSyohin.strCode = Trim(mctlInput(0).Text)
                                lblEdit.Text = "新規"
                            Else
                                lblEdit.Text = "編集"
                            End If
                            FileClose()
                            mSetDataText()
                            mctlInput(1).Focus()
                        Else
                            If Trim(mctlInput(0).Text) = "" Then Exit Sub
                            Dim blnOK As Boolean = False
                            '商品マスター固有の処理(更新中のデータ)
                            FileOpen(3, gDbSyohin, OpenMode.Random, , , Len(gudtSyohin))
                            i = 0
                            ' Looks for another record already using the entered code while
                            ' ignoring the open record's own code, so keeping the code unchanged
                            ' passes.
                            Do While i < (LOF(3) / (Len(gudtSyohinTmp)))
                                i = i + 1
                                gTokuiTmpStrClear()
                                FileGet(3, gudtSyohinTmp, i)

                                If (Trim(mctlInput(0).Text) = Trim(gudtSyohinTmp.strCode)) And
                                    (Trim(gudtSyohin.strCode) <> Trim(gudtSyohinTmp.strCode)) Then
                                    blnOK = True
                                    Exit Do
                                End If
                            Loop
                            FileClose()
                            '一致したコードの時
                            If blnOK Then
                                MsgBox("既にコードが使用されています。", , "コード確認")
                                Exit Sub
                            End If
                        End If
                        mctlInput(1).Focus()

                    End With
                Case "txtInput02"
                    With Me.ActiveControl
                        ' A lone "." or "-" left by the keystroke logic becomes 0. Enter on the
                        ' price box wraps focus back to the name box instead of moving forward.
                        If .Text = "." Then
                            .Text = "0"
                        End If
                        If .Text = "-" Then
                            .Text = "0"
                        End If
                        mctlInput(1).Focus()
                    End With
                Case Else

                    ' Moves to the next box by TabIndex, which here is only name to price.
                    mctlInput(intIdx + 1).Focus()
            End Select

        End If


        'カーソルキー
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            If e.KeyCode = Keys.Up Then
                ' Up from the name box wraps to the price box; Down from the price box wraps back
                ' to the name box, so the arrows cycle between those two fields.
                If CType(sender, TextBox).Name = "txtInput01" Then
                    mctlInput(2).Focus()
                Else
                    If intIdx > 0 Then
                        mctlInput(intIdx - 1).Focus()
                    End If
                End If
            End If

            If e.KeyCode = Keys.Down Then
                If Me.ActiveControl.Name = "txtInput02" Then
                    mctlInput(1).Focus()
                Else
                    mctlInput(intIdx + 1).Focus()
                End If
            End If

            If e.KeyCode = Keys.Escape Then
                Me.ActiveControl.Text = ""
            End If
        End If

    End Sub

    Private Sub mctlInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Me.ActiveControl.Name = "txtInput02" Then
            ' Escape or Backspace clears the whole price instead of editing one character.
            If e.KeyChar = Chr(27) Or e.KeyChar = Chr(8) Then
                Me.ActiveControl.Text = ""
                mstrSuji = ""
                Exit Sub
            End If


            ' Only "-", "." and digits pass this range test, since "/" is the only other character
            ' between "-" and "9".
            If e.KeyChar < "-" Or e.KeyChar > "9" Or e.KeyChar = "/" Then
                e.KeyChar = ""
                Exit Sub
            End If

            Dim blnPlus As Boolean = False

            ' "-" toggles the sign. On an empty buffer it shows "-"; a second "-" clears;
            ' otherwise the value is negated, e.g. "12.5" becomes "-12.5", and blnPlus stops the
            ' key being appended.
            If e.KeyChar = "-" Then
                If mstrSuji = "." Then
                    mstrSuji = ""
                End If
                e.Handled = True
                e.KeyChar = ""
                If mstrSuji = "-" Then
                    Me.ActiveControl.Text = ""
                    mstrSuji = ""
                    Exit Sub
                End If
                If Len(mstrSuji) = 0 Then
                    Me.ActiveControl.Text = "-"
                    mstrSuji = "-"
                    CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                    Exit Sub

                End If
                mstrSuji = Trim(0 - Val(mstrSuji))
                blnPlus = True
            End If

            ' Position of the decimal point in the buffer before this key; 0 means the value is
            ' still a whole number.
            Dim ptn As Integer = InStr(mstrSuji, ".")
            If e.KeyChar = "." Then
                'すでに小数点が入っている場合は無効
                e.Handled = True
                If ptn > 0 Then
                    e.KeyChar = ""
                Else
                    ' A point typed first or after a lone "-" starts from "0", giving "0."; the
                    ' box shows the whole part plus ".", e.g. buffer "1234" shows "1,234.".
                    If mstrSuji = "" Or mstrSuji = "-" Then
                        mstrSuji = "0"
                    End If


                    Dim suji As Double = CType(mstrSuji, Double)

                    Me.ActiveControl.Text = Format(suji, "###,##0")
                    mstrSuji = mstrSuji & "."
                    Me.ActiveControl.Text = Me.ActiveControl.Text & "."
                    CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                End If
                Exit Sub
            End If


            If Not blnPlus Then
                ' Digits are appended to the raw buffer; the box text is then fully rewritten, so
                ' the key itself is not inserted.
                mstrSuji = mstrSuji & e.KeyChar
            End If

            If ptn = 0 Then
                e.KeyChar = ""
            End If

            If mstrSuji <> "" Then
                Dim suji As Double = CType(mstrSuji, Double)

                '整数かつ小数点以下を含まない場合
                If (suji = Fix(suji) And ptn = 0) Then
                    Me.ActiveControl.Text = Format(suji, "###,##0")
                Else
                    'それ以外
                    Me.ActiveControl.Text = Format(suji, "###,##0.0")
                End If
            End If
            CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
            e.Handled = True
        End If


    End Sub

    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Dim wkCode As String

        ' With a record open F1 saves it; with none open F1 closes the form, matching the captions
        ' set in GotFocus.
        If mintRecode > 0 Then
            '商品マスター固有の処理(更新中のデータを書き込む)
            FileOpen(3, gDbSyohin, OpenMode.Random, , , Len(gudtSyohin))
            ' The code is stored with trailing spaces; lookups compare trimmed values.
            gudtSyohin.strCode = Trim(txtInput00.Text) & Space(10)
            gudtSyohin.strNa = Trim(txtInput01.Text)
            ' A blank, lone "-" or other non-numeric price is stored as 0 so the conversion to
            ' Double succeeds.
            If txtInput02.Text = "" Then
                txtInput02.Text = 0
            End If
            If Not IsNumeric(txtInput02.Text) Then
                txtInput02.Text = 0
            End If
            gudtSyohin.dblUtanka = CType(txtInput02.Text, Double)

            ' Overwrites the record at mintRecode, or appends it when mintRecode is one past the
            ' end.
            FilePut(3, gudtSyohin, mintRecode)

            txtInput01.Text = ""
            FileClose()
            ' Clearing mintRecode closes the record; the typed code is kept in the box so the user
            ' can look it up again with Enter.
            mintRecode = 0
            wkCode = txtInput00.Text
            gSyohinStrClear()
            mSetDataText()
            mctlInput(0).Text = wkCode
            txtInput00.Focus()
        Else
            Me.Close()
        End If

    End Sub

    Private Sub mSetDataText()
        txtInput00.Text = Trim(gudtSyohin.strCode)
        txtInput01.Text = Trim(gudtSyohin.strNa)
        ' The price is always shown with one decimal, so an empty record displays "0.0".
        txtInput02.Text = Format(gudtSyohin.dblUtanka, "###,##0.0")


    End Sub


    Private Sub frmMaster02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 always acts, while F3, F5 and F6 act only while their buttons are visible, so keys
        ' follow the current mode.
        If e.KeyCode = Keys.F1 Then
            btnF1.Focus()
            btnF1_Click(sender, e)
        End If
        If btnF3.Visible Then
            If e.KeyCode = Keys.F3 Then
                btnF3.Focus()
                btnF3_Click(sender, e)
            End If
        End If
        If btnF5.Visible Then
            If e.KeyCode = Keys.F5 Then
                btnF5.Focus()
                btnF5_Click(sender, e)
            End If
        End If

        If btnF6.Visible Then
            If e.KeyCode = Keys.F6 Then
                btnF6.Focus()
                btnF6_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub frmMaster02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks Enter as handled; KeyDown handles the Enter navigation.
        If e.KeyChar = vbCr Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click
        ' After the dialog, focusing the code box runs its GotFocus handler, which loads a record
        ' if gintRecode was set above 0.
        frmSyohin_h.ShowDialog()

        txtInput00.Focus()
    End Sub

    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim intRet As Integer

        intRet = MsgBox("表示中の商品データを削除します。", MsgBoxStyle.YesNo, "確認")

        If intRet = vbYes Then
            ' Deleting blanks the code and saves through F1, so the record keeps its slot but has
            ' an empty code. Enter with an empty code box never searches, so lookups cannot match
            ' it.
            txtInput00.Text = ""
            btnF1_Click(sender, e)
        Else
            txtInput01.Focus()
        End If
    End Sub

    Private Sub btnF6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.Click
        '今の所実装の必要性なし
        txtInput00.Focus()
    End Sub


End Class
