' J6 sales slips, J7 payments.
<TestFixture, NonParallelizable>
Public Class SlipTests
    ' A new slip of two lines (a product, and free text at the reduced rate; a "/" typed in the
    ' quantity is dropped), then opened again through F5's slip list and its quantity changed.
    <Test>
    Public Sub J06_SlipNewThenOpenedFromListAndEdited()
        ' Start deletes every data file and resets the settings before showing the menu, so this
        ' slip is slip 1 and the customer and product written next are the only ones on file.
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        ' The product's price of 100 equals the 100.0 typed in txtTanka0, so the stored unit price
        ' is 100 whether or not the program fills it from the product file.
        SaveProduct("A01", "りんご", 100)
        Dim frm As Func(Of frmDenp01) = Function() F.frmDenp01
        ' Keys sends the "/" as a real key press through the X server, so it goes through the
        ' quantity box's own key handling; Enter instead sets the text directly.
        Run(Act(Sub() menu.btnDenp01.PerformClick()),
            Enter(Function() frm().txtInput1, "241010"),
            Enter(Function() frm().txtInput2, "0001"),
            Enter(Function() frm().txtInput3, "0001"),
            Enter(Function() frm().txtScode0, "A01"),
            Enter(Function() frm().txtHinmei0, "りんご"),
            Focused(Function() frm().txtSuryo0),
            Keys(frm, "slash 3 Return"),
            Enter(Function() frm().txtTanka0, "100.0"),
            Enter(Function() frm().txtScode1, ""),
            Enter(Function() frm().txtHinmei1, "みかん*"),
            Enter(Function() frm().txtSuryo1, "2"),
            Enter(Function() frm().txtTanka1, "150"),
            Focused(Function() frm().txtScode2),
            Keys(frm, "F1"),
            Focused(Function() frm().txtInput1),
            Keys(frm, "F5"),
            Keys(Function() F.frmDenp01a, "F3"),
            Focused(Function() F.frmDenp01a.grdGrid),
            Keys(Function() F.frmDenp01a, "Return"),
            Focused(Function() frm().txtScode0),
            Click(Function() frm().txtSuryo0),
            Enter(Function() frm().txtSuryo0, "5"),
            Focused(Function() frm().txtTanka0),
            Keys(frm, "F1"),
            Focused(Function() frm().txtInput0),
            Keys(frm, "F1"))
        ' The edit rewrites the product line in place rather than adding a record, so the file
        ' still holds exactly the two lines of the slip.
        Dim recs = ReadUriDen()
        Assert.That(recs.Count, [Is].EqualTo(2))
        ' Each record becomes one string: intSyo is 1 for the product line and 0 for the free-text
        ' one, 241010 is stored as 20241010, and the second line carries line number 99, the same
        ' number the other tests give the last line of a slip they write.
        Assert.That(recs.Select(Function(r) r.intSyo & "/" & Trim(r.strTeki) & "/" & r.sngSuryo & "/" & r.dblUtanka & "/" & r.intDenRec & "/" & r.srtGyoNo & "/" & r.intHi1 & "/" & r.intTokui),
                    [Is].EqualTo({"1/りんご/5/100/1/1/20241010/1", "0/みかん*/2/150/1/99/20241010/1"}))
        Dim kei As gutpDenkei = ReadKei(1)
        ' 5 x 100 + 2 x 150 = 800; this test sets no tax rate, so the expected tax is 0.
        Assert.That(kei.intTokui & "/" & kei.dblTotal & "/" & kei.dblZei, [Is].EqualTo("1/800/0"))
    End Sub

    ' Slip 1 opened by its number: a line inserted before line 2 (F2) and filled, then line 3
    ' deleted (F4) and saved with nothing typed after it, so the slip's total and tax (per slip,
    ' 10 %) are those of the lines left; then the whole slip deleted (F3), which keeps its lines
    ' with no customer.
    <Test>
    Public Sub J06_SlipLinesDeletedAndInsertedThenSlipDeleted()
        Dim menu As frmMenu01 = Start()
        ' At 10 % and with the customer's intTax 1, the expected tax is worked out once from the
        ' whole slip's total.
        gudtSettei.sngTax = 10
        Dim udt As gutpUTokui = Customer("0001", "東京商事")
        udt.intTax = 1
        SaveTokui(udt)
        ' Slip 1 for customer 1 with lines A, B and C priced 100, 200 and 300; the last line
        ' carries number 99.
        SaveUriDen("DAT", Line(20241010, 1, 0, "A", 1, 100, 1, 1), Line(20241010, 1, 0, "B", 1, 200, 1, 2), Line(20241010, 1, 0, "C", 1, 300, 1, 99))
        ' The slip's totals record starts with only its customer set, and ReadKei(1) later shows
        ' the totals the program wrote into it.
        Dim kei As New gutpDenkei
        kei.intTokui = 1
        SaveKei(kei)
        Dim frm As Func(Of frmDenp01) = Function() F.frmDenp01
        ' Each line is shown with its text, its customer number and its line number, so one string
        ' shows both the renumbering and the later clearing of the customer.
        Dim Lines As Func(Of String) = Function() String.Join(",", ReadUriDen().Select(Function(r) Trim(r.strTeki) & r.intTokui & "/" & r.srtGyoNo))
        ' The state between the save and the slip deletion can only be read inside a step, because
        ' both happen in the same Run.
        Dim after As String = ""
        Run(Act(Sub() menu.btnDenp01.PerformClick()),
            Focused(Function() frm().txtInput1),
            Click(Function() frm().txtInput0),
            Enter(Function() frm().txtInput0, "1"),
            Focused(Function() frm().txtScode0),
            Keys(frm, "Down"),
            Focused(Function() frm().txtScode1),
            Keys(frm, "F2"),
            Enter(Function() frm().txtScode1, ""),
            Enter(Function() frm().txtHinmei1, "D"),
            Enter(Function() frm().txtSuryo1, "1"),
            Enter(Function() frm().txtTanka1, "50"),
            Focused(Function() frm().txtScode2),
            Keys(frm, "F4"),
            Answer(DialogResult.OK),
            Focused(Function() frm().txtScode2),
            Keys(frm, "F1"),
            Focused(Function() frm().txtInput0),
            Act(Sub()
                    ' Read while the screen is still open, after F1 has saved and before the slip
                    ' is opened again to be deleted.
                    after = Lines()
                    kei = ReadKei(1)
                End Sub),
            Enter(Function() frm().txtInput0, "1"),
            Focused(Function() frm().txtScode0),
            Keys(frm, "F3"),
            Answer(DialogResult.OK),
            Focused(Function() frm().txtInput0),
            Keys(frm, "F1"))
        ' Messages holds the text of each message box that Answer closed, in order: the line
        ' deletion, then the slip deletion.
        Assert.That(Messages, [Is].EqualTo({"No. 3 行を削除します。", "入力編集中の伝票を削除または、取消します。"}))
        ' B is gone, D keeps line number 2 and C keeps 99.
        Assert.That(after, [Is].EqualTo("A1/1,D1/2,C1/99"))
        ' The remaining lines give 100 + 50 + 300 = 450, and 10 % of 450 is 45.
        Assert.That(kei.dblTotal & "/" & kei.dblZei, [Is].EqualTo("450/45"))
        ' After F3 all three lines are still on file, each with customer 0.
        Assert.That(Lines(), [Is].EqualTo("A0/1,D0/2,C0/99"))
    End Sub

    ' A slip of 25 lines opened by its number (on its last page), paged up with Up to the first
    ' page: Enter on the price of line 10 goes on to line 11.
    <Test>
    Public Sub J06_EnterOnLineTenOfALongSlipGoesToLineEleven()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        SaveUriDen("DAT", Enumerable.Range(1, 25).Select(Function(i) Line(20241010, 1, 0, "L" & i, 1, 10, 1, CShort(If(i = 25, 99, i)))).ToArray())
        Dim kei As New gutpDenkei
        kei.intTokui = 1
        SaveKei(kei)
        Dim frm As Func(Of frmDenp01) = Function() F.frmDenp01
        ' lblNo0 is the number of the first row on screen, so the waits read the page shown:
        ' opening the slip lands on the page that starts at 21, and each Up goes back one page of
        ' ten lines (21, 11, 1); txtTanka9 is the tenth row's price.
        Run(Act(Sub() menu.btnDenp01.PerformClick()),
            Focused(Function() frm().txtInput1),
            Click(Function() frm().txtInput0),
            Enter(Function() frm().txtInput0, "1"),
            WaitFor(Function() frm().txtScode0.Focused AndAlso frm().lblNo0.Text = "21"),
            Keys(frm, "Up"),
            WaitFor(Function() frm().txtScode0.Focused AndAlso frm().lblNo0.Text = "11"),
            Keys(frm, "Up"),
            WaitFor(Function() frm().txtScode0.Focused AndAlso frm().lblNo0.Text = "1"),
            Click(Function() frm().txtTanka9),
            Keys(frm, "Return"),
            WaitFor(Function() frm().txtScode0.Focused AndAlso frm().lblNo0.Text <> "1"),
            Act(Sub() Assert.That(frm().lblNo0.Text, [Is].EqualTo("11"))),
            Keys(frm, "F1"),
            Focused(Function() frm().txtInput0),
            Keys(frm, "F1"))
    End Sub

    ' A payment list of 21 lines typed in; back on page 1, Enter on line 10's amount shows line 11
    ' on page 2.
    <Test>
    Public Sub J07_EnterOnLineTenOfALongPaymentListGoesToLineEleven()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        SaveKind(1, "現金")
        Dim frm As Func(Of frmDenp02) = Function() F.frmDenp02
        ' The row control is looked up by name and row index through all nested controls every
        ' time the step runs, so it always comes from the form instance that is open at that
        ' moment.
        Dim box As Func(Of String, Integer, Func(Of Control)) = Function(strName, intRow) Function() frm().Controls.Find(strName & intRow, True)(0)
        Dim steps As New List(Of Func(Of Boolean)) From {Act(Sub() menu.btnDenp02.PerformClick())}
        ' Entry i goes into screen row i Mod 10, because after ten rows the screen moves to a new
        ' page starting at row 0; the 21st entry (i = 20) lands in row 0 of the third page, and
        ' the amounts run from 101 to 121.
        For i As Integer = 0 To 20
            steps.AddRange({Enter(box("txtDate", i Mod 10), "241110"), Enter(box("txtTokui", i Mod 10), "0001"),
                            Enter(box("txtKubun", i Mod 10), "1"), Enter(box("txtTeki", i Mod 10), "現金"),
                            Enter(box("txtKin", i Mod 10), CStr(101 + i))})
        Next
        ' After the 21st amount the focus is on row 1 of the third page; the second F1 is pressed
        ' only once the F1 button reads 終了(F1).
        steps.AddRange({Focused(box("txtDate", 1)),
            Click(box("txtDate", 0)),
            Keys(frm, "Up"),
            WaitFor(Function() frm().txtDate0.Focused AndAlso frm().lblNo0.Text = "11"),
            Keys(frm, "Up"),
            WaitFor(Function() frm().txtDate0.Focused AndAlso frm().lblNo0.Text = "1"),
            Click(box("txtKin", 9)),
            Keys(frm, "1 2 3 4 Return"),
            WaitFor(Function() frm().txtDate0.Focused AndAlso frm().lblNo0.Text <> "1"),
            Act(Sub() Assert.That(frm().lblNo0.Text, [Is].EqualTo("11"))),
            Keys(frm, "F1"),
            WaitFor(Function() frm().btnF1.Text = "終了(F1)"),
            Keys(frm, "F1")})
        ' All the steps run in a single Run, so its 60-second deadline covers the whole list.
        Run(steps.ToArray())
    End Sub

    ' A payment entered and saved, then F8 to the payment list, and its amount edited there; a
    ' "/" typed in either amount is dropped.
    <Test>
    Public Sub J07_PaymentEnteredThenEditedFromList()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        SaveKind(1, "現金")
        Dim frm As Func(Of frmDenp02) = Function() F.frmDenp02
        Dim lst As Func(Of frmDenp02a) = Function() F.frmDenp02a
        ' Three screens are used: the entry screen, the list that F8 opens, and the edit screen
        ' that Return on the list opens.
        Dim edt As Func(Of frmDenp02b) = Function() F.frmDenp02b
        Run(Act(Sub() menu.btnDenp02.PerformClick()),
            Enter(Function() frm().txtDate0, "241020"),
            Enter(Function() frm().txtTokui0, "0001"),
            Enter(Function() frm().txtKubun0, "1"),
            Enter(Function() frm().txtTeki0, "現金"),
            Focused(Function() frm().txtKin0),
            Keys(frm, "5 slash 0 0 0 Return"),
            Focused(Function() frm().txtDate1),
            Act(Sub() Assert.That(frm().txtKin0.Text, [Is].EqualTo("5,000"))),
            Keys(frm, "F1"),
            Focused(Function() frm().txtDate0),
            Keys(frm, "F8"),
            Keys(lst, "F3"),
            Focused(Function() lst().grdGrid),
            Keys(lst, "Return"),
            Click(Function() edt().txtInput4),
            Keys(edt, "Escape 6 slash 0 0 0 Return"),
            Focused(Function() edt().txtInput0),
            Keys(edt, "F1"),
            Keys(lst, "F1"),
            Focused(Function() lst().txtInput0),
            Keys(lst, "F1"))
        Dim recs = ReadUriDen()
        ' A single record holds the payment: intSyo -1, and the amount 6000 from the edit in place
        ' of the 5000 first entered.
        Assert.That(recs.Select(Function(r) r.intHi1 & "/" & r.intTokui & "/" & r.intSyo & "/" & Trim(r.strTeki) & "/" & r.dblUtanka),
                    [Is].EqualTo({"20241020/1/-1/現金/6000"}))
    End Sub

    ' 伝票削除 (F3) drops the rows being entered: nothing is written.
    <Test>
    Public Sub J07_SlipDeleteDiscardsRowsBeingEntered()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        SaveKind(1, "現金")
        Dim frm As Func(Of frmDenp02) = Function() F.frmDenp02
        ' Row 0 is complete and the focus has moved on to row 1, but F1 is never pressed, so F3
        ' only has unsaved rows to drop.
        Run(Act(Sub() menu.btnDenp02.PerformClick()),
            Enter(Function() frm().txtDate0, "241020"),
            Enter(Function() frm().txtTokui0, "0001"),
            Enter(Function() frm().txtKubun0, "1"),
            Enter(Function() frm().txtTeki0, "現金"),
            Enter(Function() frm().txtKin0, "5000"),
            Focused(Function() frm().txtDate1),
            Keys(frm, "F3"),
            Answer(DialogResult.OK),
            Focused(Function() frm().txtDate0),
            Keys(frm, "F1"))
        Assert.That(ReadUriDen().Count, [Is].EqualTo(0))
    End Sub
End Class
