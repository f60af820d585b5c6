''' <summary>
''' Maintains records in the random-access file gDbUTokui, one gudtUTokui-sized record per code,
''' through a keyboard-driven form of eleven text boxes and five tax radio buttons. The user first
''' types a code; Enter scans the file, loads a matching record or prepares a new one past the end,
''' and moves into the detail boxes. mintRecode holds the record number being edited, with zero
''' meaning none, and mctlInput_GotFocus uses it to switch buttons and shortcuts between code entry
''' and editing. F1 writes the boxes back with FilePut at that record number and returns to code
''' entry, while the two amount boxes are rebuilt keystroke by keystroke from the mstrSuji buffer.
''' </summary>
Public Class frmMaster01

    ''' <summary>
    ''' Each element's position must equal the box's TabIndex, because the handlers find neighbours
    ''' through ActiveControl.TabIndex; changing the tab order breaks navigation.
    ''' </summary>
    Private mctlInput(10) As TextBox
    ''' <summary>
    ''' Elements 0 to 4 hold the tax buttons in the order of the intTax values 0 to 4 that
    ''' btnF1_Click and mSetDataText map them to.
    ''' </summary>
    Private mctlButton(5) As RadioButton
    ''' <summary>
    ''' Digit buffer for the amount being typed; KeyPress rebuilds the box's text from it, and
    ''' GotFocus empties it when focus enters box 0, 8, 9 or 10.
    ''' </summary>
    Private mstrSuji As String
    ''' <summary>
    ''' Record number being edited, or 0 while waiting for a code; one past the last record means a
    ''' new entry that will be appended.
    ''' </summary>
    Private mintRecode As Integer

    Private Sub frmMaster01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        For i = 0 To 10
            mctlInput(i) = New TextBox
        Next
        mctlInput(0) = txtInput00
        mctlInput(1) = txtInput01
        mctlInput(2) = txtInput02
        mctlInput(3) = txtInput03
        mctlInput(4) = txtInput04
        mctlInput(5) = txtInput05
        mctlInput(6) = txtInput06
        mctlInput(7) = txtInput07
        mctlInput(8) = txtInput08
        mctlInput(9) = txtInput09
        mctlInput(10) = txtInput10

        mctlButton(0) = rdoTax0
        mctlButton(1) = rdoTax1
        mctlButton(2) = rdoTax2
        mctlButton(3) = rdoTax3
        mctlButton(4) = rdoTax4

        ' All boxes share the same three handlers, which tell them apart by Name or TabIndex.
        For i = 0 To 10
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
            AddHandler mctlInput(i).KeyPress, AddressOf mctlInput_KeyPress
        Next

        For i = 0 To 4
            AddHandler mctlButton(i).Click, AddressOf mctlButton_Click
        Next

        mintRecode = 0

    End Sub

    Private Sub frmMaster01_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Dispose()

    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim intControlNumber As Integer

        ' Assumes the focused control is the sender and its TabIndex matches its mctlInput index.
        intControlNumber = ActiveControl.TabIndex
        ' On the code box with a record loaded, F6 is shown and a corrected code is asked for;
        ' KeyDown then takes its duplicate-check branch because F6 is visible.
        If CType(sender, TextBox).Name = "txtInput00" Then
            If mintRecode = 0 Then
                btnF6.Visible = False
            Else
                btnF6.Visible = True
                lblHelpMsg.Text = "コードを修正して下さい。"
                Exit Sub
            End If
            ' A positive gintRecode is a record number handed in from outside this form; it is
            ' read once and reset to 0 so later focus on the code box does not reload it.
            If gintRecode > 0 Then
                FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
                mintRecode = gintRecode
                gintRecode = 0
                gTokuiStrClear()
                FileGet(1, gudtUTokui, mintRecode)
                FileClose()
                lblEdit.Text = "編集"
                txtInput00.Text = Trim(gudtUTokui.strCode)
                mSetDataText()
                mctlInput(1).Focus()
                Exit Sub
            Else
                ' Code-entry mode: F1 closes the form, F5 is offered, delete is hidden and the tax
                ' group is locked.
                lblHelpMsg.Text = "コードを入力して下さい。"
                lblEdit.Text = ""
                btnF1.Text = "終了(F1)"
                btnF5.Visible = True
                btnF3.Visible = False
                grpTax.Enabled = False
            End If
        Else
            ' Any detail box switches to editing mode; with no record selected focus is forced
            ' back to the code box, so no detail can be typed without a code.
            btnF1.Text = "登録(F1)"
            btnF5.Visible = False
            btnF3.Visible = True
            btnF6.Visible = True
            grpTax.Enabled = True
            lblCunt.Text = Trim(CStr(mintRecode))
            If mintRecode = 0 Then
                txtInput00.Focus()
            End If
        End If

        If CType(sender, TextBox).Name = "txtInput01" Then
            lblHelpMsg.Text = "名称を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput02" Then
            ' The abbreviation defaults to a copy of the name when entered empty.
            If txtInput02.Text = "" Then
                txtInput02.Text = txtInput01.Text
            End If
            lblHelpMsg.Text = "略称を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput03" Then
            lblHelpMsg.Text = "住所(上)を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput04" Then
            lblHelpMsg.Text = "住所(下)を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput05" Then
            lblHelpMsg.Text = "郵便番号を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput06" Then
            lblHelpMsg.Text = "締日を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput07" Then
            lblHelpMsg.Text = "回収日を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput08" Then
            lblHelpMsg.Text = "前回請求額を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput09" Then
            lblHelpMsg.Text = "元帳繰越金額を入力して下さい。"
        End If

        If CType(sender, TextBox).Name = "txtInput10" Then
            lblHelpMsg.Text = "メールアドレスを入力して下さい。"
        End If

        ' Boxes 0, 8, 9 and 10 get their text selected and the buffer cleared, so an amount
        ' showing "1,234" becomes "5" when 5 is typed rather than extending it; boxes 1 to 7 get
        ' the caret at the end.
        If (intControlNumber < 1) Or (intControlNumber > 7) Then
            mctlInput(intControlNumber).SelectAll()
            mstrSuji = ""
            Exit Sub
        End If

        mctlInput(intControlNumber).SelectionStart = Len(mctlInput(intControlNumber).Text)

    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim intControlNumber As Integer

        ' intControlNumber stays 0 when focus is not on a text box.
        If UCase(TypeName(ActiveControl)) = "TEXTBOX" Then
            intControlNumber = ActiveControl.TabIndex
        End If

        If e.KeyCode = Keys.Enter Then
            Select Case ActiveControl.Name
                Case "txtInput00"
                    ' F6 hidden means a fresh lookup; an empty code is ignored.
                    If btnF6.Visible = False Then
                        '新規データＯＫ
                        If Trim(mctlInput(0).Text) = "" Then
                            Exit Sub
                        End If
                        Dim iOK As Boolean = False
                        FileOpen(3, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
                        mintRecode = 0
                        ' Linear scan of records 1 to N comparing trimmed codes; on a match
                        ' mintRecode stays at that record.
                        Do While mintRecode < LOF(3) / Len(gudtUTokui)
                            mintRecode += 1
                            gTokuiStrClear()
                            FileGet(3, gudtUTokui, mintRecode)
                            If Trim(mctlInput(0).Text) = Trim(gudtUTokui.strCode) Then
                                iOK = True
                                Exit Do
                            End If
                        Loop
                        If iOK = False Then
                            ' With no match the new entry goes one past the end, e.g. a
                            ' three-record file gives mintRecode 4 and a cleared record holding
                            ' the typed code.
                            mintRecode = LOF(3) / Len(gudtUTokui) + 1
                            '新規データ設定
                            gTokuiStrClear()
                            gudtUTokui.strCode = Trim(mctlInput(0).Text)
                            lblEdit.Text = "新規"
                        Else
                            lblEdit.Text = "編集"
                        End If
                        FileClose()
                        mSetDataText()
                        mctlInput(1).Focus()

                    Else
                        If Trim(mctlInput(0).Text) = "" Then
                            Exit Sub
                        End If
                        ' A changed code is refused only if another record already has it; records
                        ' whose code equals the loaded gudtUTokui.strCode are skipped, so keeping
                        ' the same code passes, and gudtUTokuiTmp is used so the loaded data stays
                        ' intact.
                        Dim iOK As Boolean = False
                        FileOpen(3, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
                        Dim i As Integer
                        i = 0
                        Do While i < LOF(3) / Len(gudtUTokuiTmp)
                            i += 1
                            gTokuiTmpStrClear()
                            FileGet(3, gudtUTokuiTmp, i)
                            If Trim(mctlInput(0).Text) = Trim(gudtUTokuiTmp.strCode) And Trim(gudtUTokui.strCode) <> Trim(gudtUTokuiTmp.strCode) Then
                                iOK = True
                                Exit Do
                            End If
                        Loop
                        FileClose()
                        ' On a clash focus stays in the code box; otherwise the new code is only
                        ' written when F1 saves.
                        If iOK = True Then
                            MsgBox("既にコードが使用されています。", , "コード確認")
                            Exit Sub
                        End If
                    End If

                    mctlInput(1).Focus()
                Case "txtInput08"
                    ' Empty or lone minus becomes 0 so the value parses when saved.
                    If txtInput08.Text = "" Then
                        txtInput08.Text = "0"
                    End If
                    If txtInput08.Text = "-" Then
                        txtInput08.Text = "0"
                    End If
                    mctlInput(intControlNumber + 1).Focus()
                Case "txtInput09"
                    If txtInput09.Text = "" Then
                        txtInput09.Text = "0"
                    End If
                    If txtInput09.Text = "-" Then
                        txtInput09.Text = "0"
                    End If
                    mctlInput(intControlNumber + 1).Focus()
                ' The last box wraps to the name box; Enter never returns to the code box.
                Case "txtInput10"
                    mctlInput(1).Focus()
                Case Else
                    mctlInput(intControlNumber + 1).Focus()

            End Select
            Exit Sub
        End If

        If UCase(TypeName(ActiveControl)) = "TEXTBOX" Then
            ' Up from the name box wraps to the last box, and from the code box does nothing.
            If e.KeyCode = Keys.Up Then
                If ActiveControl.Name = "txtInput01" Then
                    mctlInput(10).Focus()
                Else
                    If intControlNumber > 0 Then
                        mctlInput(intControlNumber - 1).Focus()
                    End If
                End If
            End If

            ' Down from the code box reaches the name box, which GotFocus sends back when no
            ' record is loaded.
            If e.KeyCode = Keys.Down Then
                If ActiveControl.Name = "txtInput10" Then
                    mctlInput(1).Focus()
                Else
                    mctlInput(intControlNumber + 1).Focus()
                End If
            End If

            ' Escape empties the box; in amount boxes KeyPress also clears the buffer.
            If e.KeyCode = Keys.Escape Then
                ActiveControl.Text = ""
            End If
        End If

    End Sub

    Private Sub mctlInput_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim dblNumber As Double
        Dim bolNumber As Boolean

        If ActiveControl.Name = "txtInput08" Or ActiveControl.Name = "txtInput09" Then

            ' Chr(&H1B) is Escape and Chr(&H8) Backspace; either clears the whole amount rather
            ' than one digit.
            If e.KeyChar = Chr(&H1B) Or e.KeyChar = Chr(&H8) Then
                ActiveControl.Text = ""
                mstrSuji = ""
            Else
                ' Only characters from "-" to "9" in code order pass: minus, ".", "/" and the
                ' digits.
                If e.KeyChar < "-" Or e.KeyChar > "9" Then
                    e.KeyChar = Nothing
                Else
                    bolNumber = False
                    ' Minus toggles the sign: on an empty buffer it shows "-" alone, on "-" alone
                    ' it clears, otherwise it negates, so "1234" becomes "-1234" shown as "-1,234"
                    ' and a second minus gives "1234".
                    If e.KeyChar = "-" Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        If Len(mstrSuji) = 0 Then
                            Me.ActiveControl.Text = "-"
                            mstrSuji = "-"
                            CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                            Exit Sub
                        Else
                            If mstrSuji = "-" Then
                                Me.ActiveControl.Text = ""
                                mstrSuji = ""
                                Exit Sub
                            Else
                                mstrSuji = Trim(CStr(0 - Val(mstrSuji)))
                                bolNumber = True
                            End If
                        End If
                    End If


                    ' Point and slash fall inside the accepted range but are refused, keeping
                    ' amounts whole.
                    If e.KeyChar = "." Or e.KeyChar = "/" Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    Else
                        If bolNumber = False Then
                            mstrSuji = mstrSuji & e.KeyChar
                        End If
                    End If
                    ' The buffer is reparsed and shown with thousands separators, e.g. digits 1,
                    ' 2, 3, 4 give "1,234" and "-" then 5 gives "-5"; Handled stops the box
                    ' inserting the key itself.
                    If mstrSuji <> "" Then
                        dblNumber = CDbl(mstrSuji)
                        Me.ActiveControl.Text = Format(dblNumber, "###,##0")
                    End If
                    CType(sender, TextBox).SelectionStart = Len(Me.ActiveControl.Text)
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Choosing a tax rate returns focus to the name box, which keeps editing mode.
    ''' </summary>
    Private Sub mctlButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtInput01.Focus()

    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        ' With a record selected F1 saves it; with none it closes the form.
        If mintRecode > 0 Then

            FileOpen(3, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
            ' Ten spaces are appended to the code and mail before storing; the Trim calls in
            ' mSetDataText remove them.
            gudtUTokui.strCode = Trim(txtInput00.Text) & Space(10)
            gudtUTokui.strName = Trim(txtInput01.Text)
            gudtUTokui.strNa = Trim(txtInput02.Text)
            gudtUTokui.strJu1 = Trim(txtInput03.Text)
            gudtUTokui.strJu2 = Trim(txtInput04.Text)
            gudtUTokui.strZip = Trim(txtInput05.Text)
            gudtUTokui.strSime = Trim(txtInput06.Text)
            gudtUTokui.strSyukin = Trim(txtInput07.Text)
            ' Empty or "-" amounts are stored as 0 and written back into the boxes.
            If txtInput08.Text = "" Then
                txtInput08.Text = 0
            End If
            If txtInput08.Text = "-" Then
                txtInput08.Text = 0
            End If
            gudtUTokui.dblKin1 = CDbl(txtInput08.Text)
            If txtInput09.Text = "" Then
                txtInput09.Text = 0
            End If
            If txtInput09.Text = "-" Then
                txtInput09.Text = 0
            End If
            gudtUTokui.dblKin2 = CDbl(txtInput09.Text)
            gudtUTokui.strMailAdress = Trim(txtInput10.Text) & Space(10)
            ' Tax defaults to 0 and takes the number of the checked button.
            gudtUTokui.intTax = 0
            If rdoTax1.Checked = True Then
                gudtUTokui.intTax = 1
            End If
            If rdoTax2.Checked = True Then
                gudtUTokui.intTax = 2
            End If
            If rdoTax3.Checked = True Then
                gudtUTokui.intTax = 3
            End If
            If rdoTax4.Checked = True Then
                gudtUTokui.intTax = 4
            End If
            ' Overwrites record mintRecode, or appends when it is one past the end.
            FilePut(3, gudtUTokui, mintRecode)
            txtInput01.Text = ""
            FileClose()
            ' After saving, the form returns to code entry with blank boxes but the saved code
            ' left in the code box.
            mintRecode = 0
            Dim strCode As String
            strCode = txtInput00.Text

            gTokuiStrClear()
            mSetDataText()
            mctlInput(0).Text = strCode

            txtInput00.Focus()

        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Callers fill gudtUTokui first; intTax values other than 1 to 4 check the first tax button.
    ''' </summary>
    Private Sub mSetDataText()

        txtInput00.Text = Trim(gudtUTokui.strCode)
        txtInput01.Text = Trim(gudtUTokui.strName)
        txtInput02.Text = Trim(gudtUTokui.strNa)
        txtInput03.Text = Trim(gudtUTokui.strJu1)
        txtInput04.Text = Trim(gudtUTokui.strJu2)
        txtInput05.Text = Trim(gudtUTokui.strZip)
        txtInput06.Text = Trim(gudtUTokui.strSime)
        txtInput07.Text = Trim(gudtUTokui.strSyukin)
        txtInput08.Text = Format(gudtUTokui.dblKin1, "###,##0")
        txtInput09.Text = Format(gudtUTokui.dblKin2, "###,##0")
        txtInput10.Text = Trim(gudtUTokui.strMailAdress)

        Select Case gudtUTokui.intTax
            Case 1
                rdoTax1.Checked = True
            Case 2
                rdoTax2.Checked = True
            Case 3
                rdoTax3.Checked = True
            Case 4
                rdoTax4.Checked = True
            Case Else
                rdoTax0.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Function keys run the button handlers; F3, F5 and F6 act only while their buttons are
    ''' visible, so the modes set in mctlInput_GotFocus also gate the shortcuts.
    ''' </summary>
    Private Sub frmMaster01_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'ファンクション実行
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

    Private Sub frmMaster01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Enter is swallowed here because moving on Enter is done in mctlInput_KeyDown.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Focusing the code box after the modal dialog lets GotFocus load any record number left in
    ''' gintRecode.
    ''' </summary>
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        frmUTokui_h.ShowDialog()
        txtInput00.Focus()
    End Sub

    ''' <summary>
    ''' 6 is the Yes result of MsgBox; deletion blanks the code and saves through btnF1_Click, so
    ''' the record stays in the file with an empty code that an Enter lookup cannot reach, since
    ''' empty codes are ignored there.
    ''' </summary>
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim iDeleteOK As Integer
        iDeleteOK = MsgBox("表示中の得意先データを削除します。", MsgBoxStyle.YesNo, "確認")
        If iDeleteOK = 6 Then
            txtInput00.Text = ""
            btnF1_Click(sender, e)
        Else
            txtInput01.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With a record loaded, refocusing the code box enters the code-change path.
    ''' </summary>
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
        txtInput00.Focus()
    End Sub

End Class
