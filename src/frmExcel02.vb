' Builds a billing list workbook in Excel from the sales slip, slip total and customer
' random-access files, using five input boxes: customer code start and end, a billing date, a
' closing day and a collection day. Enter confirms a box; the date box is also checked and
' reformatted, and it sets mintDate. Leaving a box any other way restores its earlier text through
' mResetGotFocus. btnF3 then runs three passes: it totals slips into a temporary file whose record
' number is the billing code, filters and orders customers into the shared sort arrays, and writes
' one row per customer plus totals into a fresh copy of the template. btnF1 closes the form, or
' during a run sets mblnStop, which each pass checks after DoEvents.
Imports Microsoft.Office.Interop
Public Class frmExcel02

      '
      '   Macro Name : frmExcel02.frm
      '       Summary:法改正対応　消費税対応
      '   解説　：請求一覧表出力
      '   Date1  :2005.05.01
      '   

    Private mctlControl As Control                      'コントロール一時保管変数      
      ''' <summary>
      ''' Holds txtInput0 to txtInput4 in order, so the digit at the end of a box name is its index
      ''' here.
      ''' </summary>
      Private mctlInput(4) As TextBox                 '入力テキストボックス配列
      ''' <summary>
      ''' Text of the box that last got focus, kept so mResetGotFocus can put it back if the edit
      ''' was not confirmed with Enter.
      ''' </summary>
      Private mstrChangeInput As String               '対象項目値一時保管変数      
      ''' <summary>
      ''' Set True only by Enter in mctlInput_KeyDown, and cleared each time a new box gets focus.
      ''' </summary>
      Private mblnChangeInput As Boolean              '対象項目変更チェック用変数
      ''' <summary>
      ''' Set to 1 or 2 when the customer start or end box gets focus, and tells btnF5_Click and the
      ''' help-return branch which box the chosen code belongs to; 0 means no pending help result.
      ''' </summary>
      Private mintHelpScn As Integer                  'ヘルプ画面intCnt
    ''' <summary>
    ''' Set by btnF1 while a run is in progress; the loops in btnF3_Click test it after DoEvents and
    ''' leave through the error handler.
    ''' </summary>
    Private mblnStop As Boolean
    ''' <summary>
    ''' Stays 0 until a valid date is confirmed with Enter in txtInput2; btnF3 is shown only while
    ''' it is above 0, and slips dated after it are skipped.
    ''' </summary>
    Private mintDate As Integer   '締日

    Private Sub frmExcel02_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()

    End Sub

    Private Sub frmExcel02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Dim intCnt As Integer

          For intCnt = 0 To 4
              mctlInput(intCnt) = New TextBox
          Next intCnt

          ' These designer boxes replace the array entries, so the handlers below attach to the
          ' visible controls.
          mctlInput(0) = txtInput0
          mctlInput(1) = txtInput1
          mctlInput(2) = txtInput2
          mctlInput(3) = txtInput3
          mctlInput(4) = txtInput4

          For intCnt = 0 To 4
              '各入力テキストボックスにイベントハンドラーを設定
              AddHandler mctlInput(intCnt).GotFocus, AddressOf mctlInput_GotFocus
              AddHandler mctlInput(intCnt).KeyDown, AddressOf mctlInput_KeyDown
          Next intCnt

    End Sub

      '
      '   mctlInput
      '   GotFocus（フォーカス取得）
      '
    Private Sub mctlInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim intCnt As Integer

          ' Help-return path: after the help dialog closes and focus comes back to box 0 or 1, a
          ' non-empty gstrCode is written into that box, the shared state is cleared, and Enter is
          ' sent so the KeyDown Enter path confirms the value and tabs on.
          If gstrCode <> "" And mintHelpScn > 0 Then
              If mintHelpScn = 1 Then
                  txtInput0.Text = gstrCode
              End If
              If mintHelpScn = 2 Then
                  txtInput1.Text = gstrCode
              End If
              gstrCode = ""
              mintHelpScn = 0
              gintRecode = 0
              ' DoEvents lets the new text settle before the simulated Enter is queued.
              My.Application.DoEvents()
              SendKeys.Send("{ENTER}")
          Else
              '対象項目変更チェック
              Call mResetGotFocus(sender, e)

              ' The index comes from the last character of the name, e.g. "txtInput3" gives 3, and
              ' it picks the box to select and whether F5 help applies.
              intCnt = Val(Strings.Right(Me.ActiveControl.Name, 1))

              If CType(sender, TextBox).Name = "txtInput0" Then   '得意先開始範囲
                  lblHelpMsg.Text = "得意先開始範囲を得意先コードで指定して下さい。"
                  mintHelpScn = 1
              End If
              If CType(sender, TextBox).Name = "txtInput1" Then   '得意先終了範囲
                  lblHelpMsg.Text = "得意先終了範囲を得意先コードで指定して下さい。"
                  mintHelpScn = 2
              End If
              If CType(sender, TextBox).Name = "txtInput2" Then   '対象日付
                  lblHelpMsg.Text = "請求日付を入力して下さい。"
              End If
              If CType(sender, TextBox).Name = "txtInput3" Then   '締日
                  lblHelpMsg.Text = "締日を指定して下さい。"
              End If
              If CType(sender, TextBox).Name = "txtInput4" Then   '回収日
                  lblHelpMsg.Text = "回収日を指定して下さい。"

              End If
              ' Customer lookup via F5 is offered only for the two customer code boxes.
              If intCnt = 0 Or intCnt = 1 Then
                  btnF5.Visible = True
              Else
                  btnF5.Visible = False
              End If

              ' Output can start only after a date has been confirmed, which is what sets
              ' mintDate.
              If mintDate > 0 Then
                  btnF3.Visible = True
              Else
                  btnF3.Visible = False
              End If
              mctlInput(intCnt).SelectAll()
          End If
    End Sub
      '
      '   mctlInput
      '   KeyDown（キー入力）
      '
      Private Sub mctlInput_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Dim strInput As String

          ' Enter confirms the box: it sets mblnChangeInput so mResetGotFocus keeps the edit, then
          ' tabs on. For the date box an invalid date (gintDate6 gives 0) exits first, so focus
          ' stays and the edit is not yet confirmed.
          If e.KeyCode = Keys.Return Then
              strInput = Me.ActiveControl.Name
              Select Case strInput
                  Case "txtInput2"        '日付(Input2)
                      If gintDate6(txtInput2.Text) = 0 Then
                          Exit Sub
                      Else
                          ' The text is rewritten in gstrDate6 form, and mintDate is then taken
                          ' from that rewritten text.
                          txtInput2.Text = gstrDate6(gintDate6(txtInput2.Text))
                          mintDate = gintDate6(txtInput2.Text)
                      End If
              End Select
              mblnChangeInput = True
              SendKeys.Send("{tab}")

          End If

          ' Up and Down move through the boxes with wrap-around: Up from txtInput0 goes to
          ' txtInput4, and Down from txtInput4 goes to txtInput0; otherwise a Tab or Shift+Tab is
          ' sent.
          If UCase(TypeName(Me.ActiveControl)) = "TEXTBOX" Then    'フォーカスあり
              '上キー
              If e.KeyCode = Keys.Up Then
                  If CType(sender, TextBox).Name = "txtInput0" Then  'txtInput0からの場合
                      mctlInput(4).Focus()
                  Else                                                                      'それ以外
                      SendKeys.Send("+{tab}")
                  End If
              End If

              '下キー
              If e.KeyCode = Keys.Down Then
                  If Me.ActiveControl.Name = "txtInput4" Then  'txtInput4からの場合
                      mctlInput(0).Focus()
                  Else                                               'それ以外
                      SendKeys.Send("{tab}")
                  End If
              End If

              'エスケープキー
              If e.KeyCode = Keys.Escape Then
                  ' Escape empties the box; unless Enter is pressed afterwards, leaving the box
                  ' restores its earlier text.
                  Me.ActiveControl.Text = ""
              End If
          End If
      End Sub

      '
      '   btnF1
      '   Click（クリック）
      '
      Private Sub btnF1_Click(sender As Object, e As System.EventArgs) Handles btnF1.Click

          ' The caption doubles as the run state: btnF3_Click sets it to "処理中止" while working and
          ' puts "終了(F1)" back on both exit paths.
          If btnF1.Text = "処理中止" Then
              mblnStop = True
          Else
              Me.Close()
          End If
      End Sub
      '
      '   frmExcel02
      '   KeyDown
      '
    Private Sub frmExcel02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'F1キー
        If e.KeyCode = Keys.F1 Then
            btnF1.Focus()
            btnF1_Click(sender, e)
        End If

        'F3キー
        If btnF3.Visible = True Then

            If e.KeyCode = Keys.F3 Then
                btnF3.Focus()
                btnF3_Click(sender, e)
            End If

        End If

        'F5キー
        If btnF5.Visible = True Then

            If e.KeyCode = Keys.F5 Then
                btnF5.Focus()
                btnF5_Click(sender, e)
            End If

        End If


    End Sub

    Private Sub frmExcel02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A carriage return reaching the form is marked handled here.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub
    Private Sub btnF5_Click(sender As Object, e As System.EventArgs) Handles btnF5.Click

        ' The help form is modal; focusing the box afterwards fires GotFocus, which applies
        ' gstrCode if it is set.
        frmUTokui_h.ShowDialog()

        If mintHelpScn = 1 Then
            txtInput0.Focus()
        Else
            txtInput1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On each focus change this undoes an unconfirmed edit in the previous text box, then
    ''' snapshots the new active control. On the first call mctlControl is Nothing, so TypeOf fails
    ''' and nothing is restored.
    ''' </summary>
    Private Sub mResetGotFocus(sender As Object, e As System.EventArgs)

        If TypeOf mctlControl Is TextBox Then                             '対象コントロールCheck
            If mblnChangeInput = False Then
                mctlControl.Text = mstrChangeInput
            End If
        End If

        mctlControl = Me.ActiveControl
        mstrChangeInput = Me.ActiveControl.Text
        mblnChangeInput = False
    End Sub

    Private Sub btnF3_Click(sender As Object, e As System.EventArgs) Handles btnF3.Click
        On Error GoTo btnF3_Click_Err
        ' The date box shows the date confirmed with Enter, which the run uses.
        txtInput2.Text = gstrDate6(mintDate)

        Dim strMfd As String
        Dim strExcel As String
        Dim xlApp As Excel.Application
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet
        Dim intCnt1 As Integer
        Dim strMsg As String
        Dim strDatF As String
        Dim intRecord As Integer
        Dim intRec3 As Integer
        Dim lngNo As Integer
        Dim intCount As Integer
        Dim blnFlg As Boolean
        Dim dblDrCr As Double
        Dim dblSyokei As Double
        Dim strRow As String

        ' Input is locked for the whole run and unlocked again on both the normal and the error
        ' path.
        For intCnt1 = 0 To 4
            mctlInput(intCnt1).Enabled = False
            mctlInput(intCnt1).BackColor = mctlInput(intCnt1).BackColor
        Next intCnt1

        lblHelpMsg.Text = "処理中"
        mblnStop = False
        btnF1.Text = "処理中止"
        btnF3.Visible = False
        btnF5.Visible = False
        pbrProg0.Visible = True
        pbrProg1.Visible = True
        pbrProg2.Visible = True

        pbrProg0.Value = 0
        pbrProg1.Value = 0
        pbrProg2.Value = 0
        btnF1.Focus()
        My.Application.DoEvents()
        ' Only the customer file's record count is needed here, to size the temporary file.
        FileOpen(1, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
        intRecord = LOF(1) / Len(gudtUTokui)
        FileClose()

        ' Until the book is open any run-time error reports this text, and the handler then skips
        ' closing the workbook and Excel.
        strMsg = "既にＥＸＣＥＬが起動しています。"
        ' Each run starts from a fresh copy of the template, and the copy is the file that is
        ' opened and saved.
        strMfd = gstrMfd & "請求一覧Tmp.xlsx"
        strExcel = gstrExcelDrv & "請求一覧表.xlsx"

        FileCopy(strMfd, strExcel)

        xlApp = CreateObject("Excel.Application")

        xlBook = xlApp.Workbooks.Open(strExcel)
        xlSheet = xlBook.Worksheets(1)
        strMsg = "エラー"
        ' Events, automatic calculation and screen updates stay off while cells are written, and
        ' are switched back on before saving.
        xlApp.EnableEvents = False
        xlApp.Calculation = Excel.XlCalculation.xlCalculationManual
        xlApp.ScreenUpdating = False
        xlSheet.Select()

        'テンポラリーをクリアする
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Output)
        FileClose()

        ' Writes intRecord zeroed records, one per customer record, so any billing code up to that
        ' count can be read and rewritten by record number.
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        For intCnt1 = 0 To gcintStrucTempIndex
            gdblTmp(intCnt1) = 0
        Next intCnt1
        Call gDimStruc()
        lngNo = 0
        Do Until lngNo = intRecord
            lngNo = lngNo + 1
            FilePut(2, gudtTemp, lngNo)
        Loop
        FileClose()

        ' File 1 is the sales slips, 2 the temporary totals and 5 the slip totals; all three stay
        ' open until the FileClose after this pass.
        FileOpen(1, gDbUriDen & "DAT", OpenMode.Random, , , Len(gudtUriDen))
        FileOpen(2, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(5, gDbUriDen & "KEI", OpenMode.Random, , , Len(gudtDenkei))

        If LOF(1) / Len(gudtUriDen) > 0 Then
            pbrProg0.Maximum = LOF(1) / Len(gudtUriDen)

            lngNo = 0
            Do Until lngNo = LOF(1) / Len(gudtUriDen)
                lngNo = lngNo + 1
                pbrProg0.Value = lngNo
                blnFlg = False

                ' strTeki is cleared before the read and trimmed after it, so the Left prefix
                ' tests and the Right "*" test see no padding.
                gudtUriDen.strTeki = ""
                FileGet(1, gudtUriDen, lngNo)
                gudtUriDen.strTeki = Trim(gudtUriDen.strTeki)

                If gudtUriDen.intTokui = 0 Or gudtUriDen.intSeikyu = 0 Then    '得意先，請求先コードが０は対象外
                    blnFlg = True
                End If

                ' A slip is skipped when its intHi1 is greater than mintDate, the value taken from
                ' the confirmed date.
                If gudtUriDen.intHi1 > mintDate Then                              '締日後は対象外
                    blnFlg = True
                End If

                If blnFlg = False Then
                    'テンポラリーＤＢの請求先レコードを読む
                    FileGet(2, gudtTemp, gudtUriDen.intSeikyu)
                    gStrucDim()

                    '初期値は件数=1
                    gdblTmp(0) = 1

                    ' When intSyo is negative, dblUtanka goes into slot 1 as it is, with no
                    ' quantity, no rounding and no category test.
                    If gudtUriDen.intSyo < 0 Then                               '諸口売表示
                        gdblTmp(1) = gdblTmp(1) + gudtUriDen.dblUtanka
                    Else
                        ' Rounds away from zero by srtHasu/10 plus 0.009, then truncates. Example:
                        ' 3 × 100.5 = 301.5; with srtHasu 5 this gives 302.009, so 302; with
                        ' srtHasu 0 it gives 301.509, so 301. Negative amounts subtract instead,
                        ' so -301.5 becomes -302.
                        If gudtUriDen.sngSuryo * gudtUriDen.dblUtanka < 0 Then                             '売上（売上-売上戻り）
                            dblDrCr = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka _
                                      - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            dblDrCr = Fix(gudtUriDen.sngSuryo * gudtUriDen.dblUtanka _
                                      + gudtSettei.srtHasu / 10 + 0.009)
                        End If

                        ' blnFlg is reused here to mean "already classified". The first matching
                        ' prefix wins, in this order: 税込, 立替, 非課税, 消費税; anything else is plain
                        ' sales.
                        blnFlg = False
                        'このモジュール内での非課税集計コント（税込・立替・非課税・消費税はここに来るため）
                        If Strings.Left(gudtUriDen.strTeki, 2) = "税込" Then
                            ' A trailing "*" splits each group: 税込 goes to slot 5 or 4, and plain
                            ' sales to slot 3 or 2.
                            If Strings.Right(gudtUriDen.strTeki, 1) = "*" Then
                                gdblTmp(5) = gdblTmp(5) + dblDrCr
                            Else
                                gdblTmp(4) = gdblTmp(4) + dblDrCr
                            End If
                            blnFlg = True
                        End If

                        If Strings.Left(gudtUriDen.strTeki, 2) = "立替" And blnFlg = False Then
                            gdblTmp(6) = gdblTmp(6) + dblDrCr
                            blnFlg = True
                        End If
                        If Strings.Left(gudtUriDen.strTeki, 3) = "非課税" And blnFlg = False Then
                            gdblTmp(6) = gdblTmp(6) + dblDrCr
                            blnFlg = True
                        End If

                        If Strings.Left(gudtUriDen.strTeki, 3) = "消費税" And blnFlg = False Then
                            gdblTmp(9) = gdblTmp(9) + dblDrCr
                            blnFlg = True
                        End If

                        If blnFlg = False Then
                            If Strings.Right(gudtUriDen.strTeki, 1) = "*" Then
                                gdblTmp(3) = gdblTmp(3) + dblDrCr
                            Else
                                gdblTmp(2) = gdblTmp(2) + dblDrCr
                            End If
                        End If
                    End If
                    ' A line with srtGyoNo 99 and a slip-total record adds that record's dblZei to
                    ' slot 8 if strTeki ends in "*", and to slot 7 otherwise.
                    If gudtUriDen.srtGyoNo = 99 And gudtUriDen.intDenRec > 0 Then
                        FileGet(5, gudtDenkei, gudtUriDen.intDenRec)
                        If Strings.Right(gudtUriDen.strTeki, 1) = "*" Then
                            gdblTmp(8) = gdblTmp(8) + gudtDenkei.dblZei
                        Else
                            gdblTmp(7) = gdblTmp(7) + gudtDenkei.dblZei
                        End If
                    End If
                    Call gDimStruc()
                    FilePut(2, gudtTemp, gudtUriDen.intSeikyu)
                End If
                My.Application.DoEvents()
                If mblnStop = True Then
                    strMsg = "処理を中断しました。"
                    GoTo btnF3_Click_Err
                End If

            Loop
        End If

        pbrProg0.Value = pbrProg0.Maximum
        FileClose()

        FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
        FileOpen(4, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))

        gintSortKensu = 0
        ' Temporary record N is read together with customer record N, so the two files must share
        ' record numbering.
        If LOF(1) / Len(gudtTemp) > 0 Then
            pbrProg1.Maximum = LOF(1) / Len(gudtTemp)
            lngNo = 0
            Do Until lngNo = LOF(1) / Len(gudtTemp)
                lngNo = lngNo + 1
                pbrProg1.Value = lngNo

                FileGet(1, gudtTemp, lngNo)
                gStrucDim()
                FileGet(4, gudtUTokui, lngNo)
                blnFlg = False

                ' A customer with no previous balance and no counted slips is dropped before the
                ' range tests.
                If gudtUTokui.dblKin1 = 0 And gdblTmp(0) = 0 Then
                    blnFlg = True
                End If

                ' Val of an empty box is 0, so an empty start box admits every code, while an
                ' empty end box excludes every customer with a positive code.
                If Val(gudtUTokui.strCode) < Val(txtInput0.Text) Then           '開始得意先
                    blnFlg = True
                End If

                If Val(gudtUTokui.strCode) > Val(txtInput1.Text) Then           '終了得意先
                    blnFlg = True
                End If

                ' An empty closing-day or collection-day box means no filter; otherwise the
                ' trimmed texts must match exactly.
                If Trim(txtInput3.Text) <> "" And _
                      Trim(txtInput3.Text) <> Trim(gudtUTokui.strSime) Then       '締日指定
                    blnFlg = True
                End If


                If Trim(txtInput4.Text) <> "" And _
                      Trim(txtInput4.Text) <> Trim(gudtUTokui.strSyukin) Then       '回収日
                    blnFlg = True
                End If

                If blnFlg = False Then
                    ' The sort arrays grow by one and use indexes from 1; gintJunban keeps the
                    ' record number, gdblHikaku the numeric customer code, and gcoSort is called
                    ' after each entry.
                    gintSortKensu = gintSortKensu + 1
                    ReDim Preserve gdblHikaku(gintSortKensu)
                    ReDim Preserve gdblTemp(gintSortKensu)
                    ReDim Preserve gintJuni(gintSortKensu)
                    ReDim Preserve gintJunban(gintSortKensu)
                    gintJunban(gintSortKensu) = lngNo
                    gdblHikaku(gintSortKensu) = Val(gudtUTokui.strCode)

                    Call gcoSort()
                End If

                My.Application.DoEvents()
                If mblnStop = True Then
                    strMsg = "処理を中断しました。"

                    GoTo btnF3_Click_Err
                End If
            Loop
        End If
        FileClose()
        pbrProg1.Value = pbrProg1.Maximum

        ' The filter summary goes into A3, and the leading apostrophe makes Excel keep it as text.
        strDatF = "期間=" & txtInput2.Text & "締め"
        strDatF = strDatF & "     請求先範囲=" & txtInput0.Text & " ～ " & txtInput1.Text
        If txtInput3.Text <> "" Then
            strDatF = strDatF & "     締日=" & txtInput3.Text
        End If

        If txtInput4.Text <> "" Then
            strDatF = strDatF & "     回収日=" & txtInput4.Text
        End If

        xlSheet.Range("A3").Value = "'" & strDatF
        intRec3 = 4

        If gintSortKensu > 0 Then
            FileOpen(1, gDbTmp001 & "Tmp", OpenMode.Random, , , Len(gudtTemp))
            FileOpen(2, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))

            pbrProg2.Maximum = gintSortKensu

            lngNo = 0
            Do Until lngNo = gintSortKensu
                lngNo = lngNo + 1
                pbrProg2.Value = lngNo
                ' gintJuni gives the position in gintJunban for each output row, and that
                ' position's record number is then read from both files.
                intCount = gintJunban(gintJuni(lngNo))
                FileGet(1, gudtTemp, intCount)
                gStrucDim()
                gTokuiStrClear()
                FileGet(2, gudtUTokui, intCount)

                If Not gudtUTokui.dblKin1 = 0 Or gdblTmp(0) > 0 Then
                    '消費税
                    If gudtUTokui.intTax = 0 Then
                        If gdblTmp(2) < 0 Then                          '返品は残りの消費税区分が*なし
                            gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 _
                                         - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            gdblTmp(7) = Fix(gdblTmp(2) * gudtSettei.sngTax / 100 _
                                         + gudtSettei.srtHasu / 10 + 0.009)
                        End If

                        If gdblTmp(3) < 0 Then                          '返品は残りの消費税区分が*あり
                            gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 _
                                         - gudtSettei.srtHasu / 10 - 0.009)
                        Else
                            gdblTmp(8) = Fix(gdblTmp(3) * 8 / 100 _
                                         + gudtSettei.srtHasu / 10 + 0.009)
                        End If
                    End If
                    '消費税合計
                    dblSyokei = gdblTmp(7) + gdblTmp(8) + gdblTmp(9)

                    ' Data rows start at row 5 because intRec3 begins at 4 and is increased before
                    ' each write.
                    intRec3 = intRec3 + 1
                    xlSheet.Range("A" & CStr(intRec3)).Value = "'" & Trim(gudtUTokui.strCode)       '得意先C
                    xlSheet.Range("B" & CStr(intRec3)).Value = "'" & Trim(gudtUTokui.strNa)         '得意先名
                    ' With "###,##0" a zero shows as 0, while the "###,###" columns show nothing
                    ' for zero.
                    xlSheet.Range("C" & CStr(intRec3)).Value = Format(gudtUTokui.dblKin1, "###,##0")    '前回請求残高
                    xlSheet.Range("D" & CStr(intRec3)).Value = Format(gdblTmp(1), "###,###")    '売掛金
                    ' The labels go by the comments, but E is the previous balance minus slot 1,
                    ' and H is E plus F (slots 2 to 6) plus G.
                    xlSheet.Range("E" & CStr(intRec3)).Value = Format(gudtUTokui.dblKin1 - gdblTmp(1), "###,###")     '消費税
                    xlSheet.Range("F" & CStr(intRec3)).Value = Format(gdblTmp(2) + gdblTmp(3) + gdblTmp(4) + gdblTmp(5) + gdblTmp(6), "###,###")   '今回請求額

                    xlSheet.Range("G" & CStr(intRec3)).Value = Format(dblSyokei, "###,###")        '消費税計

                    xlSheet.Range("H" & CStr(intRec3)).Value = Format(gudtUTokui.dblKin1 - gdblTmp(1) + gdblTmp(2) + gdblTmp(3) + gdblTmp(4) + gdblTmp(5) + gdblTmp(6) + dblSyokei, "###,##0")     '請求額合計
                    xlSheet.Range("J" & CStr(intRec3)).Value = Format(gdblTmp(2), "###,###")                    '残-売
                    xlSheet.Range("K" & CStr(intRec3)).Value = Format(gdblTmp(7) + gdblTmp(9), "###,###")                '消費税
                    xlSheet.Range("L" & CStr(intRec3)).Value = Format(gdblTmp(3), "###,###")                    '残*売
                    xlSheet.Range("M" & CStr(intRec3)).Value = Format(gdblTmp(8), "###,###")                    '消費税
                    xlSheet.Range("N" & CStr(intRec3)).Value = Format(gdblTmp(4), "###,###")                     '税込-売
                    xlSheet.Range("O" & CStr(intRec3)).Value = Format(gdblTmp(5), "###,###")                     '税込*売
                    xlSheet.Range("P" & CStr(intRec3)).Value = Format(gdblTmp(6), "###,###")                     '立替売掛
                    My.Application.DoEvents()
                    If mblnStop = True Then
                        strMsg = "処理を中断しました。"
                        GoTo btnF3_Click_Err
                    End If
                End If
            Loop
        End If

        ' Totals and borders are added only when at least two customer rows were written; with one
        ' row intRec3 is exactly 5.
        If intRec3 > 5 Then
            intRec3 = intRec3 + 1
            xlSheet.Range("B" & CStr(intRec3)).Value = "'合計"

            For intCnt1 = 3 To 8
                strRow = Chr(intCnt1 + 64)
                xlSheet.Range(strRow & CStr(intRec3)).Value = "=SUM(" & strRow & "5:" & strRow & CStr(intRec3 - 1) & ")"
                xlSheet.Range((strRow & CStr(intRec3))).NumberFormat = "###,##0"
            Next intCnt1

            For intCnt1 = 10 To 16
                strRow = Chr(intCnt1 + 64)
                xlSheet.Range(strRow & CStr(intRec3)).Value = "=SUM(" & strRow & "5:" & strRow & CStr(intRec3 - 1) & ")"
                xlSheet.Range((strRow & CStr(intRec3))).NumberFormat = "###,##0"
            Next intCnt1
        End If

        If intRec3 > 5 Then
            xlSheet.Range("A5:P" & CStr(intRec3)).Select()

            With xlApp.Selection
                .Borders(gcxlEdgeLeft).Weight = gcxlThin
                .Borders(gcxlEdgeTop).Weight = gcxlHairline
                .Borders(gcxlEdgeBottom).Weight = gcxlThin
                .Borders(gcxlEdgeRight).Weight = gcxlThin
                .Borders(gcxlInsideVertical).Weight = gcxlThin
                .Borders(gcxlInsideHorizontal).Weight = gcxlHairline

            End With
        End If
        FileClose()

        xlSheet.Select()
        xlSheet.Range("A4").Select()
        ' Calculation must be automatic again before saving so the SUM formulas show their
        ' results.
        xlApp.EnableEvents = True
        xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        xlApp.ScreenUpdating = True
        xlBook.Save()

        xlApp.Visible = True

        ' The caption is set so that AppActivate can find the window by that title.
        xlApp.ActiveWindow.Caption = "請求一覧表.xlsx"
        AppActivate("請求一覧表.xlsx")

        ' The workbook is left open and visible for the user; only the references are released
        ' here.
        xlApp = Nothing
        xlBook = Nothing
        xlSheet = Nothing

        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        For intCnt1 = 0 To 4
            mctlInput(intCnt1).Enabled = True
        Next intCnt1
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()
        Exit Sub

btnF3_Click_Err:
        ' FileClose without arguments closes every open file, whichever pass failed or was
        ' stopped.
        FileClose()
        MsgBox(strMsg, MsgBoxStyle.Critical)
        ' Once the book has been opened, the handler closes it without prompts and quits Excel, so
        ' a stopped or failed run leaves no saved result on screen.
        If strMsg <> "既にＥＸＣＥＬが起動しています。" Then
            xlApp.DisplayAlerts = False
            xlBook.Close()

            xlApp.Application.Quit()
            xlBook = Nothing
            xlSheet = Nothing
            xlApp = Nothing
        End If

        pbrProg0.Visible = False
        pbrProg1.Visible = False
        pbrProg2.Visible = False
        For intCnt1 = 0 To 4
            mctlInput(intCnt1).Enabled = True
        Next intCnt1
        btnF1.Text = "終了(F1)"
        txtInput0.Focus()
    End Sub

End Class
