''' <summary>
''' Shows an invoice ledger for one billing customer up to a chosen date. The user enters a customer
''' code and a date in two text boxes. F3 then scans the sales records and lists those billed to
''' that customer on or before the date, with a running balance that starts from the customer's
''' previous invoice amount, followed by 10% and 8% tax rows. An entry counts only once Enter
''' accepts it; mResetGotFocus, run on every focus change, puts back a box's earlier text when focus
''' leaves it unaccepted. F3 is offered only when mintTokui and mintDate are both non-zero, F1 stops
''' a scan, returns to input or closes, and F5 opens a customer lookup whose code comes back through
''' gstrCode.
''' </summary>
Public Class frmMonita01
    '   請求書モニタ
    Private mctlControl As Control
    ''' <summary>
    ''' Index 0 is the customer code box and 1 the date box; each index matches the last digit of
    ''' the box's name, which mResetGotFocus relies on to set mintIndex.
    ''' </summary>
    Private mctlInput(1) As TextBox
    ''' <summary>
    ''' Index into mctlInput of the box that last took focus, used by the Left and Right arrow
    ''' handling.
    ''' </summary>
    Private mintIndex As Integer
    Private mstrChangeInput As String
    ''' <summary>
    ''' True only after Enter has accepted the focused box's value; mResetGotFocus sets it back to
    ''' False for each newly focused control.
    ''' </summary>
    Private mblnChangeInput As Boolean
    ''' <summary>
    ''' Set to 1 when the customer box takes focus, so a code returned in gstrCode is put into
    ''' txtInput0; reset to 0 once that code is used.
    ''' </summary>
    Private mintHelpScn As Integer
    ''' <summary>
    ''' Raised by F1 or by closing during a scan and polled once per sales record, so a stop takes
    ''' effect between records.
    ''' </summary>
    Private mblnStop As Boolean

    ''' <summary>
    ''' Accepted customer number, used as the record number in the customer file and matched against
    ''' each record's intSeikyu; 0 until accepted.
    ''' </summary>
    Private mintTokui As Integer
    ''' <summary>
    ''' Accepted cutoff date; sales records whose intHi1 is greater are left out of the list.
    ''' </summary>
    Private mintDate As Integer

    Private Sub frmMonita01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intIndex As Integer
        Dim strDate As String
        For intIndex = 0 To 1
            mctlInput(intIndex) = New TextBox
        Next
        mctlInput(0) = Me.txtInput0
        mctlInput(1) = Me.txtInput1
        ' Both boxes share one GotFocus and one KeyDown handler, which tell them apart by control
        ' name.
        For intIndex = 0 To 1
            AddHandler mctlInput(intIndex).GotFocus, AddressOf mctlInput_GotFocus
            AddHandler mctlInput(intIndex).KeyDown, AddressOf mctlInput_KeyDown
        Next
        mblnChangeInput = True

        Me.grdGrid.ColumnCount = 8
        For intIndex = 0 To 7
            Me.grdGrid.Item(intIndex, 0).Value = ""
        Next
        Me.grdGrid.Item(0, 0).Selected = False
        Me.grdGrid.AllowUserToAddRows = False
        mblnStop = False

        ' The date box starts at today and mintDate is set with it, so only a customer code is
        ' needed before F3 appears.
        strDate = Format(Date.Today, "yyyyMMdd")
        Me.txtInput1.Text = gstrDate6(CInt(strDate))
        mintDate = gintDate6(Me.txtInput1.Text)
    End Sub

    Private Sub frmMonita01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is consumed here; accepting a value on Enter happens in mctlInput_KeyDown.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmMonita01_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMonita01_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While the list is being built, closing only requests a stop, as F1 does, so the loop
        ' ends and closes its files before the form can go.
        If Me.pbrProg0.Visible = True Then
            mblnStop = True
            e.Cancel = True
        End If
    End Sub

    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call mResetGotFocus(sender, e)
        ' A non-empty gstrCode while mintHelpScn is set means focus came back from the F5 lookup
        ' with a chosen code.
        If gstrCode <> "" And mintHelpScn > 0 Then
            ' mResetGotFocus has already saved the old text, so if the chosen code is refused it
            ' is restored when focus leaves.
            If mintHelpScn = 1 Then Me.txtInput0.Text = gstrCode
            gstrCode = ""
            mintHelpScn = 0
            gintRecode = 0
            My.Application.DoEvents()
            ' Pressing Enter here runs the code chosen in the lookup through the same check as a
            ' typed code.
            SendKeys.Send("{ENTER}")
        Else
            If CType(sender, TextBox).Name = "txtInput0" Then
                Me.lblHelpMsg.Text = "表示する請求先を得意先コードで入力して下さい。"
                Me.btnF5.Visible = True
                mintHelpScn = 1
            End If
            If CType(sender, TextBox).Name = "txtInput1" Then
                Me.lblHelpMsg.Text = "日付を入力して下さい。(指定した日付までのデータを表示します｡)"
                Me.btnF5.Visible = False
            End If
            ' Focusing an input box discards any listed result, so the grid always matches the
            ' values entered.
            Me.grdGrid.RowCount = 0
            Me.grdGrid.Enabled = False
            Me.btnF1.Text = "終了(F1)"
            If mintTokui > 0 And mintDate > 0 Then
                Me.btnF3.Visible = True
            Else
                Me.btnF3.Visible = False
            End If
            Dim x As String = Me.ActiveControl.Text
            Me.ActiveControl.Text = ""
            Me.ActiveControl.Text = x
        End If
    End Sub

    Private Sub mctlInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Only a value accepted below is kept; a refused one is restored on leaving the box.
            mblnChangeInput = False
            Select Case Me.ActiveControl.Name
                Case "txtInput0"
                    ' An unknown code leaves mblnChangeInput False, so the box reverts to its
                    ' previous text when focus moves.
                    If gintTokui(Trim(Me.txtInput0.Text)) = 0 Then Exit Sub
                    mintTokui = gintTokui(Trim(Me.txtInput0.Text))

                    Me.txtInput0.Text = Trim(gudtUTokui.strCode)
                    Me.lblTokui.Text = Trim(gudtUTokui.strNa)
                    ' This must come before Focus(), because the next box's GotFocus checks the
                    ' flag in mResetGotFocus and would otherwise restore the old text.
                    mblnChangeInput = True
                    mctlInput(1).Focus()
                Case "txtInput1"
                    ' A date that gintDate6 returns as 0 is refused the same way; an accepted date
                    ' is rewritten in the form gstrDate6 produces.
                    If gintDate6(Me.txtInput1.Text) = 0 Then Exit Sub
                    Me.txtInput1.Text = gstrDate6(gintDate6(Me.txtInput1.Text))
                    mintDate = gintDate6(Me.txtInput1.Text)
                    mblnChangeInput = True
                    mctlInput(0).Focus()
            End Select
        End If

        If e.KeyCode = Keys.Left Then
            ' The caret at position 0 with nothing selected moves to the previous control; the
            ' Right arrow moves to the next control when the caret is at the end.
            If mctlInput(mintIndex).SelectionStart = 0 And mctlInput(mintIndex).SelectionLength = 0 Then
                SendKeys.Send("+{tab}")
            End If
        End If

        If e.KeyCode = Keys.Right Then
            If mctlInput(mintIndex).SelectionStart = Len(mctlInput(mintIndex).Text) Then
                SendKeys.Send("{tab}")
            End If
        End If
        ' With only two boxes, Up and Down both switch to the other box.
        If e.KeyCode = Keys.Up Then
            If Me.ActiveControl.Name = "txtInput0" Then
                Me.txtInput1.Focus()
                Exit Sub
            ElseIf Me.ActiveControl.Name = "txtInput1" Then
                Me.txtInput0.Focus()
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.Down Then
            If Me.ActiveControl.Name = "txtInput0" Then
                Me.txtInput1.Focus()
                Exit Sub
            ElseIf Me.ActiveControl.Name = "txtInput1" Then
                Me.txtInput0.Focus()
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            Me.ActiveControl.Text = ""
        End If

    End Sub

    Private Sub frmMonita01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then Me.btnF1_Click(sender, e)
        ' F3 and F5 act only while their buttons are shown. Focusing the button first fires its
        ' GotFocus, so an unaccepted box entry is restored as it would be on a mouse click.
        If e.KeyCode = Keys.F3 And Me.btnF3.Visible Then
            Me.btnF3.Focus()
            Me.btnF3_Click(sender, e)
        End If
        If e.KeyCode = Keys.F5 And Me.btnF5.Visible Then
            Me.btnF5.Focus()
            Me.btnF5_Click(sender, e)
        End If
    End Sub

    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' F1 has three roles: it stops a running scan, returns from a shown list to the input
        ' boxes (their GotFocus clears the grid), or closes the form.
        Dim intIndex As Integer
        If Me.pbrProg0.Visible = True Then
            mblnStop = True
        Else
            If Me.grdGrid.Enabled = True Then
                For intIndex = 0 To 1
                    mctlInput(intIndex).Enabled = True
                Next
                Me.txtInput0.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Dim dblZeiKomi As Double
        Dim dblZei As Double
        Dim dblZei1 As Double
        Dim dblZei10 As Double
        Dim dblZei8 As Double
        Dim dblTotal As Double
        Dim lngRec As Integer
        Dim lngRow As Integer
        Dim intIndex As Integer

        Dim blnZeikomi As Boolean
        Dim bln As Boolean

        Me.mblnStop = False
        Me.grdGrid.Enabled = True

        For intIndex = 0 To 1
            mctlInput(intIndex).Enabled = False
            mctlInput(intIndex).BackColor = mctlInput(intIndex).BackColor
        Next
        Me.btnF1.Focus()
        Me.btnF1.Text = "中止(F1)"
        Me.btnF3.Visible = False
        Me.btnF5.Visible = False
        Me.lblHelpMsg.Text = "処理中・・・"
        Me.pbrProg0.Visible = True
        Me.pbrProg1.Visible = True
        Me.pbrProg0.Value = 0
        Me.pbrProg1.Value = 0
        Me.grdGrid.Enabled = False

        My.Application.DoEvents()
        ' Files 2, 4 and 5 are opened as fixed-length random files sized by their record
        ' structures; the customer number is read directly as the record number.
        FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        FileOpen(4, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))

        FileGet(2, gudtUTokui, mintTokui)
        lngRow = 1
        Me.grdGrid.RowCount = 1

        Me.grdGrid.Item(0, lngRow - 1).Value = ""
        Me.grdGrid.Item(1, lngRow - 1).Value = "前回請求額"
        Me.grdGrid.Item(2, lngRow - 1).Value = ""
        Me.grdGrid.Item(3, lngRow - 1).Value = ""
        Me.grdGrid.Item(4, lngRow - 1).Value = ""
        ' dblTotal is the running balance in column 5, starting from the previous invoice amount.
        dblTotal = gudtUTokui.dblKin1
        Me.grdGrid.Item(5, lngRow - 1).Value = Format(dblTotal, "###,##0")
        Me.grdGrid.Item(6, lngRow - 1).Value = ""
        Me.grdGrid.Item(7, lngRow - 1).Value = ""

        ' An empty sales file skips the scan, leaving only the previous-amount row.
        If LOF(4) / Len(gudtUriDen) > 0 Then
            dblZei10 = 0
            dblZei = 0
            dblZei8 = 0
            dblZei1 = 0
            Me.pbrProg0.Maximum = LOF(4) / Len(gudtUriDen)

            lngRec = 0
            Do Until lngRec = LOF(4) / Len(gudtUriDen)
                lngRec += 1
                Me.pbrProg0.Value = lngRec
                FileGet(4, gudtUriDen, lngRec)
                gudtUriDen.strTeki = Trim(gudtUriDen.strTeki)

                bln = False
                ' A record is listed only if both customer fields are set, it is billed to the
                ' chosen customer, and its date is not after the cutoff.
                If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then bln = True
                If mintTokui <> gudtUriDen.intSeikyu Then bln = True
                If gudtUriDen.intHi1 > mintDate Then bln = True

                If bln = False Then
                    lngRow += 1
                    Me.grdGrid.RowCount = Me.grdGrid.RowCount + 1

                    Me.grdGrid.Item(0, lngRow - 1).Value = gstrDate8(gudtUriDen.intHi1)
                    Me.grdGrid.Item(1, lngRow - 1).Value = Trim(gudtUriDen.strTeki)
                    ' A negative intSyo marks a payment: its dblUtanka is shown as the amount and
                    ' subtracted from the balance, and it adds nothing to a tax base.
                    If gudtUriDen.intSyo < 0 Then
                        Me.grdGrid.Item(2, lngRow - 1).Value = ""
                        Me.grdGrid.Item(3, lngRow - 1).Value = "入金"
                        Me.grdGrid.Item(4, lngRow - 1).Value = Format(gudtUriDen.dblUtanka, "###,###")
                        dblTotal = dblTotal - gudtUriDen.dblUtanka
                        Me.grdGrid.Item(5, lngRow - 1).Value = Format(dblTotal, "###,##0")

                    Else

                        ' Whole quantities and prices are shown without decimals, others with one
                        ' decimal.
                        If (gudtUriDen.sngSuryo = Fix(gudtUriDen.sngSuryo)) Then
                            Me.grdGrid.Item(2, lngRow - 1).Value = Format(gudtUriDen.sngSuryo, "###,###")
                        Else
                            Me.grdGrid.Item(2, lngRow - 1).Value = Format(gudtUriDen.sngSuryo, "###,##0.0")
                        End If
                        If gudtUriDen.dblUtanka = Fix(gudtUriDen.dblUtanka) Then
                            Me.grdGrid.Item(3, lngRow - 1).Value = Format(gudtUriDen.dblUtanka, "###,###")
                        Else
                            Me.grdGrid.Item(3, lngRow - 1).Value = Format(gudtUriDen.dblUtanka, "###,##0.0")
                        End If
                        '  コンマ以下の切り捨て
                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                            ' Fix truncates toward zero, so the offset is subtracted for negatives
                            ' to round symmetrically. With srtHasu 5, 1234.5 becomes Fix(1235.009)
                            ' = 1235 and -1234.5 becomes -1235; with srtHasu 0, 1234.9 truncates
                            ' to 1234. The 0.009 lifts values within 0.009 below a whole number up
                            ' to it.
                            dblZeiKomi = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            dblZeiKomi = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                        Me.grdGrid.Item(4, lngRow - 1).Value = Format(dblZeiKomi, "###,###")
                        dblTotal = dblTotal + dblZeiKomi
                        Me.grdGrid.Item(5, lngRow - 1).Value = Format(dblTotal, "###,##0")

                        Me.grdGrid.Item(6, lngRow - 1).Value = gudtUriDen.intDenRec

                        ' Column 7 names the delivery customer only when it differs from the
                        ' billing customer; strNa is cleared first so that case shows blank.
                        If gudtUriDen.intTokui = gudtUriDen.intSeikyu Then
                            gudtUTokuiTmp.strNa = ""
                        Else
                            gudtUTokuiTmp.strNa = ""
                            FileGet(2, gudtUTokuiTmp, gudtUriDen.intTokui)
                        End If
                        Me.grdGrid.Item(7, lngRow - 1).Value = Trim(gudtUTokuiTmp.strNa)

                        ' The same rounded line amount, computed again, is added to a tax base
                        ' below.
                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then
                            dblZeiKomi = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            dblZeiKomi = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                        blnZeiKomi = False
                        ' Lines whose description starts with 税込, 立替, 非課税 or 消費税 are kept out of
                        ' both tax bases; a trailing "*" puts a line in the 8% base instead of the
                        ' 10% base.
                        If Strings.Left(gudtUriDen.strTeki, 2) = "税込" Then blnZeiKomi = True
                        If Strings.Left(gudtUriDen.strTeki, 2) = "立替" Then blnZeiKomi = True
                        If Strings.Left(gudtUriDen.strTeki, 3) = "非課税" Then blnZeiKomi = True
                        If Strings.Left(gudtUriDen.strTeki, 3) = "消費税" Then blnZeiKomi = True
                        If blnZeiKomi = False Then
                            If Strings.Right(gudtUriDen.strTeki, 1) = "*" Then
                                dblZei8 = dblZei8 + dblZeiKomi
                            Else
                                dblZei10 = dblZei10 + dblZeiKomi
                            End If
                        End If
                        ' For lines with srtGyoNo 99 and a slip number, the slip's stored tax is
                        ' read from file 5: dblZei collects the 8% tax and dblZei1 the 10% tax.
                        If gudtUriDen.srtGyoNo = 99 And gudtUriDen.intDenRec > 0 Then
                            FileGet(5, gudtDenkei, gudtUriDen.intDenRec)
                            If Strings.Right(gudtUriDen.strTeki, 1) = "*" Then
                                dblZei = dblZei + gudtDenkei.dblZei
                            Else
                                dblZei1 = dblZei1 + gudtDenkei.dblZei
                            End If
                        End If
                    End If
                End If
                ' Yielding here keeps the form responsive and lets F1 or closing set mblnStop.
                My.Application.DoEvents()
                If Me.mblnStop = True Then GoTo NextStop
            Loop
            ' When the customer's intTax is 0, the per-slip tax sums are replaced by tax on the
            ' bases. For example, a 10% base of 12345 with sngTax 10 and srtHasu 0 gives
            ' Fix(1234.5 + 0.009) = 1234.
            If gudtUTokui.intTax = 0 Then
                If dblZei10 < 0 Then
                    dblZei1 = Fix(dblZei10 * gudtSettei.sngTax / 100 - gudtSettei.srtHasu / 10 - 0.009)
                Else
                    dblZei1 = Fix(dblZei10 * gudtSettei.sngTax / 100 + gudtSettei.srtHasu / 10 + 0.009)
                End If
                If dblZei8 < 0 Then
                    dblZei = Fix(dblZei8 * 8 / 100 - gudtSettei.srtHasu / 10 - 0.009)
                Else
                    dblZei = Fix(dblZei8 * 8 / 100 + gudtSettei.srtHasu / 10 + 0.009)
                End If
            End If
            ' A tax row is added when either the tax or its base is non-zero, and the tax is added
            ' to the balance.
            If dblZei1 <> 0 Or dblZei10 <> 0 Then
                lngRow = lngRow + 1
                Me.grdGrid.RowCount = Me.grdGrid.RowCount + 1

                Me.grdGrid.Item(0, lngRow - 1).Value = ""
                ' The ")" inside the format string is a literal that closes the parenthesis opened
                ' in the label.
                Me.grdGrid.Item(1, lngRow - 1).Value = "消費税10%(対象金額" & Format(dblZei10, "###,##0)")
                Me.grdGrid.Item(2, lngRow - 1).Value = ""
                Me.grdGrid.Item(3, lngRow - 1).Value = ""
                Me.grdGrid.Item(4, lngRow - 1).Value = Format(dblZei1, "###,##0")
                dblTotal = dblTotal + dblZei1
                Me.grdGrid.Item(5, lngRow - 1).Value = Format(dblTotal, "###,##0")
                Me.grdGrid.Item(6, lngRow - 1).Value = ""
                Me.grdGrid.Item(7, lngRow - 1).Value = ""
            End If
            If dblZei <> 0 Or dblZei8 <> 0 Then
                lngRow = lngRow + 1
                Me.grdGrid.RowCount = Me.grdGrid.RowCount + 1

                Me.grdGrid.Item(0, lngRow - 1).Value = ""
                Me.grdGrid.Item(1, lngRow - 1).Value = "消費税8%(対象金額" & Format(dblZei8, "###,##0)")
                Me.grdGrid.Item(2, lngRow - 1).Value = ""
                Me.grdGrid.Item(3, lngRow - 1).Value = ""
                Me.grdGrid.Item(4, lngRow - 1).Value = Format(dblZei, "###,##0")
                dblTotal = dblTotal + dblZei
                Me.grdGrid.Item(5, lngRow - 1).Value = Format(dblTotal, "###,##0")
                Me.grdGrid.Item(6, lngRow - 1).Value = ""
                Me.grdGrid.Item(7, lngRow - 1).Value = ""
            End If

            Me.grdGrid.AllowUserToAddRows = False

        End If
        ' FileClose with no arguments closes all three files.
        FileClose()

        Me.grdGrid.ReadOnly = True
        Me.pbrProg0.Visible = False
        Me.pbrProg1.Visible = False

        If lngRow > 0 Then
            Me.grdGrid.Enabled = True
            Me.lblHelpMsg.Text = "請求内容を表示しました。"
            Me.grdGrid.Focus()
        Else
            Me.grdGrid.Enabled = False
            For intIndex = 0 To 1
                mctlInput(intIndex).Enabled = True
            Next
            Me.txtInput0.Focus()
        End If
        ' The shared global work arrays are cut back to a single element after each run.
        ReDim gdblHikaku(0)
        ReDim gdblTemp(0)
        ReDim gintJuni(0)
        ReDim gintJunban(0)
        Exit Sub

' A stopped scan shows only the records read so far, with no tax rows. Hiding the progress bars
' lets the next close request go through.
NextStop:
        FileClose()
        Me.pbrProg0.Visible = False
        Me.pbrProg1.Visible = False

        If lngRow > 0 Then
            Me.grdGrid.Enabled = True
            Me.lblHelpMsg.Text = "請求内容を表示しました。"
            Me.grdGrid.Focus()
        Else
            Me.grdGrid.Enabled = False
            For intIndex = 0 To 1
                mctlInput(intIndex).Enabled = True
            Next
            Me.txtInput0.Focus()
        End If
        ReDim gdblHikaku(0)
        ReDim gdblTemp(0)
        ReDim gintJuni(0)
        ReDim gintJunban(0)

    End Sub

    ''' <summary>
    ''' Runs on every focus change: it restores the previous text box if its entry was never
    ''' accepted, then records the newly focused control and its text as the value to fall back to.
    ''' </summary>
    Private Sub mResetGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf mctlControl Is TextBox Then
            If mblnChangeInput = False Then
                mctlControl.Text = mstrChangeInput
            End If
        End If
        If TypeOf Me.ActiveControl Is TextBox Then
            ' Takes the last digit of the text box's name, so "txtInput1" gives index 1.
            mintIndex = CInt(Val(Microsoft.VisualBasic.Right(CType(sender, TextBox).Name, 1)))
        End If
        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False
    End Sub

    ''' <summary>
    ''' The buttons call it too, so moving from a box to a button also restores an unaccepted entry.
    ''' </summary>
    Private Sub btnF1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.GotFocus
        Call mResetGotFocus(sender, e)
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        If Me.btnF5.Visible = True Then
            ' After the modal lookup closes, focusing txtInput0 lets its GotFocus handler pick up
            ' any code left in gstrCode.
            frmUTokui_h.ShowDialog()
            Me.txtInput0.Focus()
        End If
    End Sub
End Class
