' J3 customers, J4 products, J5 payment kinds, J21 the lookups.
<TestFixture, NonParallelizable>
Public Class MasterTests
    <Test>
    Public Sub J03_CustomerAddEditRenameDelete()
        Dim menu As frmMenu01 = Start()
        Dim frm As Func(Of frmMaster01) = Function() F.frmMaster01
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
        Assert.That(recs.Count, [Is].EqualTo(2))
        Assert.That(Trim(recs(0).strCode), [Is].EqualTo("0002"))
        Assert.That(Trim(recs(0).strName), [Is].EqualTo("東京商事株式会社"))
        Assert.That(Trim(recs(0).strNa), [Is].EqualTo("東京商事"))
        Assert.That(recs(0).dblKin1, [Is].EqualTo(5000))
        Assert.That(Trim(recs(1).strCode), [Is].EqualTo(""))
    End Sub
End Class
