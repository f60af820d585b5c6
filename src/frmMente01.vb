''' <summary>
''' A maintenance form for the shared settings record gudtSettei. On load it gathers the eleven
''' input boxes into an indexed array, fills them from the record and gives every box the same focus
''' and key handlers. Focus shows field-specific help. Enter and Down move forward, and Up moves
''' back, wrapping at either end. The F1 key or the F1 button copies the boxes back into gudtSettei,
''' writes it as record 1 of the random-access file gDbSettei, and closes the form. Navigation
''' indexes mctlInput by TabIndex, so each box's TabIndex must equal its array slot.
''' </summary>
Public Class frmMente01

    ''' <summary>
    ''' Upper bound 10 gives eleven slots, 0 to 10, one per input box.
    ''' </summary>
    Private mctlInput(10) As TextBox

    Private Sub frmMente01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim i As Integer

        '*** コントロール準備 Start ***

        For i = 0 To 10
            mctlInput(i) = New TextBox
        Next

        ' This order fixes the index that the arrow, Enter and focus logic use to reach each box.
        mctlInput(0) = Me.txtInput00
        mctlInput(1) = Me.txtInput01
        mctlInput(2) = Me.txtInput02
        mctlInput(3) = Me.txtInput03
        mctlInput(4) = Me.txtInput04
        mctlInput(5) = Me.txtInput05
        mctlInput(6) = Me.txtInput06
        mctlInput(7) = Me.txtInput07
        mctlInput(8) = Me.txtInput08
        mctlInput(9) = Me.txtInput09
        mctlInput(10) = Me.txtInput10

        For i = 0 To 10
            ' All boxes share one handler per event, which tells them apart by sender name or
            ' ActiveControl.
            AddHandler mctlInput(i).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(i).KeyDown, AddressOf mctlInput_KeyDown
        Next

        '*** コントロール準備 End ***

        '*** 初期表示 Start ***
        Me.txtInput00.Text = gudtSettei.sngTax    '消費税率

        Me.txtInput01.Text = gudtSettei.srtHasu '端数処理

        ' Only a year from 1989 to 2100 is accepted. Anything else, such as 1988, is cleared to 0
        ' in the shared record as well as shown blank, so a later save writes 0.
        If gudtSettei.srtNengou < 1989 Or gudtSettei.srtNengou > 2100 Then
            gudtSettei.srtNengou = 0
            Me.txtInput02.Text = ""
        Else
            Me.txtInput02.Text = gudtSettei.srtNengou
        End If

        Me.txtInput03.Text = Trim(gudtSettei.strNa)
        Me.txtInput04.Text = Trim(gudtSettei.strJu1)
        Me.txtInput05.Text = Trim(gudtSettei.strJu2)
        Me.txtInput06.Text = Trim(gudtSettei.strTel)
        Me.txtInput07.Text = Trim(gudtSettei.strZip)

        Me.txtInput08.Text = Trim(gudtSettei.strGinko)

        Me.txtInput09.Text = Trim(gudtSettei.strInboisu)    'インボイス

        Me.txtInput10.Text = Trim(gudtSettei.strBiko)       '備考

        '*** 初期表示 End ***

    End Sub

    ''' <summary>
    ''' The form is disposed when closed, so a new instance is needed to show it again.
    ''' </summary>
    Private Sub frmMente01_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'フォーム破棄
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The first three boxes hold numeric settings, so their whole text is selected and typing
    ''' replaces it. The other boxes put the caret at the end of their text.
    ''' </summary>
    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim i As Integer

        'タブ番号退避
        i = Me.ActiveControl.TabIndex

        'ヘルプメッセージ表示

        If CType(sender, TextBox).Name = "txtInput00" Then Me.lblHelpMsg.Text = "消費税率を設定して下さい。"
        If CType(sender, TextBox).Name = "txtInput01" Then Me.lblHelpMsg.Text = "端数処理を設定して下さい。"

        If CType(sender, TextBox).Name = "txtInput02" Then Me.lblHelpMsg.Text = "和暦処理する時は和暦元年を西暦４桁で設定して下さい。"

        If CType(sender, TextBox).Name = "txtInput03" Then Me.lblHelpMsg.Text = "使用者名を設定して下さい。"
        If CType(sender, TextBox).Name = "txtInput04" Then Me.lblHelpMsg.Text = "住所(上)を設定して下さい。"
        If CType(sender, TextBox).Name = "txtInput05" Then Me.lblHelpMsg.Text = "住所(下)を設定して下さい。"
        If CType(sender, TextBox).Name = "txtInput06" Then Me.lblHelpMsg.Text = "電話番号・FAX番号を設定して下さい。例)TEL******：FAX******"
        If CType(sender, TextBox).Name = "txtInput07" Then Me.lblHelpMsg.Text = "郵便番号を入力して下さい。"
        If CType(sender, TextBox).Name = "txtInput08" Then Me.lblHelpMsg.Text = "振込先を入力して下さい。"

        If CType(sender, TextBox).Name = "txtInput09" Then Me.lblHelpMsg.Text = "請求書表示のインボイスを入力して下さい。"
        If CType(sender, TextBox).Name = "txtInput10" Then Me.lblHelpMsg.Text = "備考を入力して下さい。"

        'フォーカス処理
        If i < 3 Then
            mctlInput(i).SelectAll()
        Else
            ' For an empty box Len gives 0, so the caret sits at position 0.
            mctlInput(i).SelectionStart = Len(mctlInput(i).Text)
        End If

    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim i As Integer

        'タブ番号退避
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then
            ' If focus is not on a text box, i stays 0.
            i = Me.ActiveControl.TabIndex
        End If

        If e.KeyCode = Keys.Enter Then

            Select Case Me.ActiveControl.Name
                Case "txtInput10"
                    Me.txtInput00.Focus()
                Case Else
                    ' Enter on box i focuses box i+1. For example, txtInput03 (TabIndex 3) goes to
                    ' mctlInput(4). The last box wraps to the first.
                    mctlInput(i + 1).Focus()
            End Select

        End If

        ' This re-checks ActiveControl, which may already have changed after Enter. The key code
        ' is still Enter, though, so none of the branches below fire.
        If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then

            If e.KeyCode = Keys.Up Then
                If Me.ActiveControl.Name = "txtInput00" Then
                    mctlInput(10).Focus()
                Else
                    ' The i > 0 guard keeps Up from indexing below slot 0 when focus is not on a
                    ' text box.
                    If i > 0 Then mctlInput(i - 1).Focus()
                End If
            End If

            If e.KeyCode = Keys.Down Then
                If Me.ActiveControl.Name = "txtInput10" Then
                    mctlInput(0).Focus()
                Else
                    mctlInput(i + 1).Focus()
                End If
            End If

            If e.KeyCode = Keys.Escape Then
                Me.ActiveControl.Text = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' The file is opened as number 14 with a record length equal to the structure size. The boxes
    ''' are copied in, the year is validated, and the record is written before the form closes.
    ''' </summary>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        'データファイル作成
        FileOpen(14, gDbSettei, OpenMode.Random, , , Len(gudtSettei))

        '*** データ作成 Start ***

        '消費税率
        gudtSettei.sngTax = Val(txtInput00.Text)
        '端数処理
        gudtSettei.srtHasu = Val(txtInput01.Text)
        '和暦年処理
        gudtSettei.srtNengou = Val(txtInput02.Text)


        ' This is the same year rule as on load. Val of non-numeric text gives 0, which is also
        ' stored as 0.
        If gudtSettei.srtNengou < 1989 Or gudtSettei.srtNengou > 2100 Then
            gudtSettei.srtNengou = 0
        End If

        gudtSettei.strNa = Trim(txtInput03.Text)   '電話番号、住所他　請求書下段へ表示
        gudtSettei.strJu1 = Trim(txtInput04.Text)
        gudtSettei.strJu2 = Trim(txtInput05.Text)
        gudtSettei.strTel = Trim(txtInput06.Text)   '2005/04/08
        gudtSettei.strZip = Trim(txtInput07.Text)   '2005/04/08

        gudtSettei.strGinko = Trim(txtInput08.Text) '2005/04/08

        gudtSettei.strInboisu = Trim(txtInput09.Text)
        gudtSettei.strBiko = Trim(txtInput10.Text)

        '*** データ作成 End ***

        'データ書込み
        FilePut(14, gudtSettei, 1)

        ' With no arguments, FileClose closes every file opened through FileOpen, not only number
        ' 14.
        FileClose() '閉じる

        '破棄
        Me.Close()

    End Sub

    ''' <summary>
    ''' F1 moves focus to the button, which fires the boxes' GotFocus-free path, and then runs the
    ''' same save as clicking it.
    ''' </summary>
    Private Sub frmMente01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Me.btnF1.Focus()
            Call btnF1_Click(sender, e)
        End If
    End Sub

    Private Sub frmMente01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter character is marked handled, since KeyDown has already moved focus for it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

End Class
