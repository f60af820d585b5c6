' J17 monthly invoice update, J18 yearly ledger update.
<TestFixture, NonParallelizable>
Public Class UpdateTests
    ' Refused while 締日 is blank, and while the end code is blank; then the billed lines move to UriDen.024 and .NEN with the
    ' invoice's tax lines, the balance is carried, and the later line stays in UriDen.DAT.
    <Test>
    Public Sub J17_MonthlyUpdateCarriesBalanceAndArchivesBilledLines()
        Dim menu As frmMenu01 = Start()
        ReportTests.SaveBillingData()
        Dim udt As gutpUTokui = ReadTokui()(0)
        udt.strSime = "31"
        SaveTokui(udt)
        Dim frm As Func(Of frmKousin01) = Function() F.frmKousin01
        Run(Act(Sub() menu.btnKousin01.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, ""),
            Enter(Function() frm().txtInput2, "241031"),
            Focused(Function() frm().txtInput3),
            Keys(frm, "F3"),
            Answer(),
            Enter(Function() frm().txtInput3, "31"),
            Focused(Function() frm().txtInput0),
            Keys(frm, "F3"),
            Answer(),
            Enter(Function() frm().txtInput1, "0001"),
            Focused(Function() frm().txtInput2),
            Keys(frm, "F3"),
            Answer())
        Assert.That(Messages, [Is].EqualTo({"締日が設定されていません。", "得意先終了範囲が設定されていません。", "正常に更新されました。"}))
        Assert.That(ReadTokui()(0).dblKin1, [Is].EqualTo(3440))
        Dim Texts As Func(Of String, String()) = Function(ext) ReadUriDen(ext).Select(Function(r) r.intHi1 & " " & Trim(r.strTeki) & " " & r.dblUtanka).ToArray()
        Assert.That(Texts("DAT"), [Is].EqualTo({"20241105 来月分 9999"}))
        Assert.That(Texts("024"), [Is].EqualTo({"20241005 商品A 1000", "20241010 米* 500", "20241015 現金 300"}))
        Assert.That(Texts("NEN"), [Is].EqualTo({"20241005 商品A 1000", "20241010 米* 500", "20241015 現金 300", "20241031 消費税10% 200", "20241031 消費税8% 40"}))
        Assert.That(Texts("BAK").Length, [Is].EqualTo(4))
        Assert.That(Trim(ReadSettei().strUKhi1), [Is].EqualTo("241031"))
    End Sub

    ' Lines of the ledger year after the update date are backed out of the carried balance and
    ' stay in UriDen.NEN; the earlier ones leave it. A refused date hides F3, and a date typed
    ' over without Enter is neither used nor saved.
    <Test>
    Public Sub J18_YearlyUpdateCarriesLedgerBalance()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事", 3440))
        SaveUriDen("NEN", Line(20240310, 1, 1, "旧", 1, 400), Line(20241005, 1, 1, "商品A", 2, 1000), Line(20241015, 1, -1, "現金", 1, 300))
        Dim frm As Func(Of frmKousin02) = Function() F.frmKousin02
        Run(Act(Sub() menu.btnKousin02.PerformClick()),
            Enter(Function() frm().txtInput0, "241231"),
            WaitFor(Function() frm().btnF3.Visible),
            Enter(Function() frm().txtInput0, "240931"),
            Pause(300),
            Act(Sub() Assert.That(frm().btnF3.Visible, [Is].False, "F3 after a refused date")),
            Enter(Function() frm().txtInput0, "240930"),
            WaitFor(Function() frm().btnF3.Visible),
            Act(Sub() frm().txtInput0.Text = "241231"),
            Keys(frm, "F3"),
            Answer(DialogResult.OK),
            Answer())
        Assert.That(ReadTokui()(0).dblKin2, [Is].EqualTo(1740))
        Assert.That(ReadUriDen("NEN").Select(Function(r) Trim(r.strTeki)), [Is].EqualTo({"商品A", "現金"}))
        Assert.That(ReadUriDen("BAK").Count, [Is].EqualTo(3))
        Assert.That(Trim(ReadSettei().strUKhi2), [Is].EqualTo("240930"))
    End Sub
End Class
