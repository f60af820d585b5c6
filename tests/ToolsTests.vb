' J1 start, J8 sort, J19 backup, J20 restore.
<TestFixture, NonParallelizable>
Public Class ToolsTests
    <Test>
    Public Sub J01_StartCreatesSetteiAndMenuShowsCompanyName()
        Dim menu As frmMenu01 = Start()
        Assert.That(IO.File.Exists(Folder & "Settei.dat"), [Is].True)
        Assert.That(FileLen(Folder & "Settei.dat"), [Is].EqualTo(444))
        menu.Dispose()
        Dim udt As gutpSettei = ReadSettei()
        udt.strNa = "山田商店"
        FileOpen(90, Folder & "Settei.dat", OpenMode.Random, , , Len(udt))
        FilePut(90, udt, 1)
        FileClose(90)
        Global.WindowsApplication1.My.MyProject.Forms.frmStart01.Show()
        Assert.That(Global.WindowsApplication1.My.MyProject.Forms.frmMenu01.lblTytle.Text, [Is].EqualTo("山田商店"))
    End Sub

    <Test>
    Public Sub J08_SortKeepsSlipLinesTogetherInDateOrder()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("1", "A"))
        SaveUriDen("DAT", Line(20241010, 1, 1, "slip1-1", 1, 100, 1, 1), Line(20241010, 1, 1, "slip1-2", 1, 200, 1, 99),
                   Line(20241005, 1, 1, "slip2-1", 1, 300, 2, 99))
        Dim frm As frmSortHi01 = Nothing
        Run(Act(Sub() menu.btnSortHi01.PerformClick()),
            WaitFor(Function() Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm.Name = "frmSortHi01"),
            Act(Sub() frm = Form.ActiveForm),
            Keys(Nothing, "F3"),
            Answer(DialogResult.OK), Answer())
        Dim recs = ReadUriDen()
        Assert.That(recs.Select(Function(r) Trim(r.strTeki)), [Is].EqualTo({"slip2-1", "slip1-1", "slip1-2"}))
        Assert.That(ReadUriDen("BAK").Select(Function(r) Trim(r.strTeki)), [Is].EqualTo({"slip1-1", "slip1-2", "slip2-1"}))
        Assert.That(Messages.Last(), [Is].EqualTo("正常に並べ替えられました。"))
    End Sub
End Class
