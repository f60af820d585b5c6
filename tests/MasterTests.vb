' J3 customers, J4 products, J5 payment kinds, J21 the lookups.
<TestFixture, NonParallelizable>
Public Class MasterTests
    <Test>
    Public Sub J03_CustomerAddEditRenameDelete()
        Dim menu As frmMenu01 = Start()
        Dim frm As Func(Of frmMaster01) = Function() F.frmMaster01
        ' 0001 is added with 5,000 in txtInput08 and 0003 is added, then 0001's name is changed.
        ' F6 is refused on 0003 (the first expected message) and taken on 0002, which F1 saves.
        ' Last, 0003 is deleted after the confirmation (the second message) and F1 closes the
        ' screen.
        Run(Act(Sub() menu.btnMaster01.PerformClick()),
            Enter(Function() frm().txtInput00, "0001"),
            Enter(Function() frm().txtInput01, "東京商事"),
            Focused(Function() frm().txtInput02),
            Click(Function() frm().txtInput08),
            Enter(Function() frm().txtInput08, "5,000"),
            Focused(Function() frm().txtInput09),
            Keys(frm, "F1"),
            Enter(Function() frm().txtInput00, "0003"),
            Enter(Function() frm().txtInput01, "削除先"),
            Focused(Function() frm().txtInput02),
            Keys(frm, "F1"),
            Enter(Function() frm().txtInput00, "0001"),
            Enter(Function() frm().txtInput01, "東京商事株式会社"),
            Focused(Function() frm().txtInput02),
            Keys(frm, "F6"),
            Enter(Function() frm().txtInput00, "0003"),
            Answer(),
            Enter(Function() frm().txtInput00, "0002"),
            Focused(Function() frm().txtInput01),
            Keys(frm, "F1"),
            Enter(Function() frm().txtInput00, "0003"),
            Focused(Function() frm().txtInput01),
            Keys(frm, "F3"),
            Answer(DialogResult.Yes),
            Keys(frm, "F1"))
        Dim recs = ReadTokui()
        Assert.That(Messages, [Is].EqualTo({"既にコードが使用されています。", "表示中の得意先データを削除します。"}))
        ' After deleting 0003 the file still holds two records: record 2 stays with a blank code
        ' instead of being removed.
        Assert.That(recs.Count, [Is].EqualTo(2))
        Assert.That(Trim(recs(0).strCode), [Is].EqualTo("0002"))
        Assert.That(Trim(recs(0).strName), [Is].EqualTo("東京商事株式会社"))
        ' strNa keeps the first name 東京商事 although strName was changed, and the 5,000 typed with a
        ' separator is stored as 5000.
        Assert.That(Trim(recs(0).strNa), [Is].EqualTo("東京商事"))
        Assert.That(recs(0).dblKin1, [Is].EqualTo(5000))
        Assert.That(Trim(recs(1).strCode), [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub J04_ProductAddEditDelete()
        Dim menu As frmMenu01 = Start()
        Dim frm As Func(Of frmMaster02) = Function() F.frmMaster02
        ' A01 is saved at 120.5 and B02 without a price; A01 is then renamed, and B02 is deleted
        ' after the confirmation.
        Run(Act(Sub() menu.btnMaster02.PerformClick()),
            Enter(Function() frm().txtInput00, "A01"),
            Enter(Function() frm().txtInput01, "りんご"),
            Enter(Function() frm().txtInput02, "120.5"),
            Focused(Function() frm().txtInput01),
            Keys(frm, "F1"),
            Enter(Function() frm().txtInput00, "B02"),
            Enter(Function() frm().txtInput01, "みかん"),
            Focused(Function() frm().txtInput02),
            Keys(frm, "F1"),
            Enter(Function() frm().txtInput00, "A01"),
            Enter(Function() frm().txtInput01, "青りんご"),
            Focused(Function() frm().txtInput02),
            Keys(frm, "F1"),
            Enter(Function() frm().txtInput00, "B02"),
            Focused(Function() frm().txtInput01),
            Keys(frm, "F3"),
            Answer(DialogResult.Yes),
            Keys(frm, "F1"))
        Dim udt As New gutpSyohin
        FileOpen(90, Folder & "Syohin.dat", OpenMode.Random, , , Len(udt))
        ' Two records of 78 bytes: the deletion blanks record 2 but does not shorten the file.
        Assert.That(LOF(90), [Is].EqualTo(2 * 78))
        FileGet(90, udt, 1)
        ' The rename keeps the price typed the first time, so the joined fields read
        ' A01/青りんご/120.5.
        Assert.That(Trim(udt.strCode) & "/" & Trim(udt.strNa) & "/" & udt.dblUtanka, [Is].EqualTo("A01/青りんご/120.5"))
        FileGet(90, udt, 2)
        FileClose(90)
        Assert.That(Trim(udt.strCode), [Is].EqualTo(""))
    End Sub

    ' Kind 11 is refused on Enter, and F1 then closes the screen without writing record 11. Kind 5,
    ' past the last record, shows an empty name, and a click on the code box keeps F1 as 登録.
    <Test>
    Public Sub J05_PaymentKindSavedAndKind11NotWritten()
        Dim menu As frmMenu01 = Start()
        Dim frm As Func(Of frmMaster03) = Function() F.frmMaster03
        Run(Act(Sub() menu.btnMaster03.PerformClick()),
            Enter(Function() frm().txtCode, "3"),
            Focused(Function() frm().txtName),
            Act(Sub() frm().txtName.Text = "振込"),
            Keys(frm, "F1"),
            Enter(Function() frm().txtCode, "5"),
            Focused(Function() frm().txtName),
            Act(Sub() frm().txtCode.Focus()),
            Focused(Function() frm().txtName),
            Act(Sub() Assert.That(frm().txtName.Text & "/" & frm().btnF1.Text, [Is].EqualTo("/登録(F1)"))),
            Act(Sub() frm().txtName.Text = "手形"),
            Keys(frm, "F1"),
            Enter(Function() frm().txtCode, "11"),
            Keys(frm, "F1"))
        ' Nothing is left open, neither an owned form nor frmMaster03, so the F1 after kind 11
        ' closed the screen.
        Assert.That(menu.OwnedForms.Length + Application.OpenForms.Cast(Of Form).Count(Function(f) f.Name = "frmMaster03"), [Is].EqualTo(0))
        ' Five 28-byte records: record 5 is the highest written, so kind 11 never reached the
        ' file.
        Assert.That(FileLen(Folder & "NKubun.dat"), [Is].EqualTo(5 * 28))
        ' gintNkubun is expected to return the record number and leave that record in gudtKubun,
        ' which is why each name check follows its own call.
        Assert.That(gintNkubun("5"), [Is].EqualTo(5))
        Assert.That(Trim(gudtKubun.strNa), [Is].EqualTo("手形"))
        Assert.That(gintNkubun("3"), [Is].EqualTo(3))
        Assert.That(Trim(gudtKubun.strNa), [Is].EqualTo("振込"))
    End Sub

    ' 入金区分設定 F5: the list holds kinds 1 to 10, and the tenth picked comes back to the code box.
    <Test>
    Public Sub J21_PaymentKindLookupHandsBackKind10()
        Dim menu As frmMenu01 = Start()
        Dim frm As Func(Of frmMaster03) = Function() F.frmMaster03
        Run(Act(Sub() menu.btnMaster03.PerformClick()),
            Focused(Function() frm().txtCode),
            Keys(frm, "F5"),
            Shown(Function() F.frmNyukin_h),
            Act(Sub()
                    Assert.That(F.frmNyukin_h.grdGrid.RowCount, [Is].EqualTo(10))
                    F.frmNyukin_h.grdGrid.Focus()
                    ' grdGrid(0, 9) is column 0 of row index 9, the tenth kind in the list.
                    F.frmNyukin_h.grdGrid.CurrentCell = F.frmNyukin_h.grdGrid(0, 9)
                End Sub),
            Keys(Function() F.frmNyukin_h, "Return"),
            Focused(Function() frm().txtName),
            Act(Sub() Assert.That(frm().txtCode.Text, [Is].EqualTo("10"))),
            Keys(frm, "F1"), Keys(frm, "F1"))
        ' The test expects the file to end at record 10, that is 10 records of 28 bytes.
        Assert.That(FileLen(Folder & "NKubun.dat"), [Is].EqualTo(10 * 28))
    End Sub

    ' 得意先設定 F5: search, pick with Enter, the customer loads; F9 lists the found customers to Excel.
    ' While a second search runs, F9 is hidden.
    <Test>
    Public Sub J21_CustomerLookupHandsBackRecordAndListsToExcel()
        Dim menu As frmMenu01 = Start()
        ' Three named customers come first, then 300 generated ones with codes 100 to 399 from
        ' Range(100, 300). With 303 records, the second search is still running when pbrProg2
        ' shows, and btnF9 must be hidden at that point.
        SaveTokui({Customer("0005", "大阪物産"), Customer("0002", "京都織物"), Customer("0009", "奈良工業")}.Concat(Enumerable.Range(100, 300).Select(Function(i) Customer(CStr(i), "商店" & i))).ToArray())
        Dim frm As Func(Of frmMaster01) = Function() F.frmMaster01
        Dim h As Func(Of frmUTokui_h) = Function() F.frmUTokui_h
        ' Row index 1 picked below is the grid's second row, which must hand back 大阪物産, code 0005.
        Run(Act(Sub() menu.btnMaster01.PerformClick()),
            Focused(Function() frm().txtInput00),
            Keys(frm, "F5"),
            Keys(h, "F3"),
            Focused(Function() h().grdGrid),
            Act(Sub() h().btnF3.PerformClick()),
            WaitFor(Function() h().pbrProg2.Visible),
            Act(Sub() Assert.That(h().btnF9.Visible, [Is].False, "F9 during a search")),
            Focused(Function() h().grdGrid),
            Keys(h, "F9"),
            Answer(DialogResult.Yes),
            CloseWindow("得意先リスト.xlsx"),
            Click(Function() h().grdGrid),
            Act(Sub() h().grdGrid.CurrentCell = h().grdGrid(0, 1)),
            Keys(h, "Return"),
            Focused(Function() frm().txtInput01),
            Act(Sub() Assert.That(frm().txtInput01.Text, [Is].EqualTo("大阪物産"))),
            Keys(frm, "F1"), Keys(frm, "F1"))
        Dim sheet = Cells("得意先リスト.xlsx")
        ' The list's data starts at row 5: 0002, 0005 and 0009 on rows 5 to 7, with the names in
        ' column B.
        Assert.That({sheet("A5"), sheet("B5"), sheet("A6"), sheet("A7"), sheet("B7")}, [Is].EqualTo({"0002", "京都織物", "0005", "0009", "奈良工業"}))
    End Sub

    ' 商品設定 F5: the same for products; while a second search runs, F9 is hidden.
    <Test>
    Public Sub J21_ProductLookupHandsBackRecordAndListsToExcel()
        Dim menu As frmMenu01 = Start()
        ' Codes 20 and 10 are saved out of order, then 300 more from 100 to 399, so the second
        ' search is still running when F9 is checked.
        SaveProduct("20", "ぶどう", 300)
        SaveProduct("10", "いちご", 1234.5)
        For i As Integer = 100 To 399
            SaveProduct(CStr(i), "品" & i, i)
        Next
        Dim frm As Func(Of frmMaster02) = Function() F.frmMaster02
        Dim h As Func(Of frmSyohin_h) = Function() F.frmSyohin_h
        Run(Act(Sub() menu.btnMaster02.PerformClick()),
            Focused(Function() frm().txtInput00),
            Keys(frm, "F5"),
            Keys(h, "F3"),
            Focused(Function() h().grdGrid),
            Act(Sub() h().btnF3.PerformClick()),
            WaitFor(Function() h().pbrProg2.Visible),
            Act(Sub() Assert.That(h().btnF9.Visible, [Is].False, "F9 during a search")),
            Focused(Function() h().grdGrid),
            Keys(h, "F9"),
            Answer(DialogResult.Yes),
            CloseWindow("商品リスト.xlsx"),
            Click(Function() h().grdGrid),
            Act(Sub() h().grdGrid.CurrentCell = h().grdGrid(0, 1)),
            Keys(h, "Return"),
            Focused(Function() frm().txtInput01),
            Act(Sub() Assert.That(frm().txtInput01.Text, [Is].EqualTo("ぶどう"))),
            Keys(frm, "F1"), Keys(frm, "F1"))
        Dim sheet = Cells("商品リスト.xlsx")
        ' Row 5 holds code 10 with its price in column C as 1234.5, and row 6 holds 20, the code
        ' the grid's second row handed back as ぶどう.
        Assert.That({sheet("A5"), sheet("B5"), sheet("C5"), sheet("A6")}, [Is].EqualTo({"10", "いちご", "1234.5", "20"}))
    End Sub
End Class
