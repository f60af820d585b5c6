' The rules the jobs rest on: number entry, the date helpers, Excel columns, the stable sorts,
' and the tax and rounding of a slip.
<TestFixture, NonParallelizable>
Public Class RulesTests
    <TearDown>
    Public Sub ResetSettings()
        gudtSettei = New gutpSettei
    End Sub

    ' Each key as the amount boxes hand it to gpriHenkanSuji; the text shown after each one.
    Private Shared Function Typed(ByVal intMaxKeta As Integer, ByVal ParamArray strKeys() As String) As String()
        gstrPriMoji = "" : gintKeta = 0 : gintMaxKeta = intMaxKeta
        Return strKeys.Select(Function(k)
                                  gstrInpMoji = k
                                  gpriHenkanSuji()
                                  Return gstrPriMoji
                              End Function).ToArray()
    End Function

    <Test>
    Public Sub NumberEntryGroupsDigitsKeepsDecimalsAndFlipsSign()
        Assert.That(Typed(2, "1", "2", "3", "4", ".", "5", "6", "7", "-"),
                    [Is].EqualTo({"1", "12", "123", "1,234", "1,234.", "1,234.5", "1,234.56", "1,234.56", "-1,234.56"}))
        Assert.That(Typed(2, "-", "5", "0"), [Is].EqualTo({"-0", "-5", "-50"}))
        Assert.That(Typed(0, "7", ".", "1"), [Is].EqualTo({"7", "7", "71"}))
    End Sub

    <Test>
    Public Sub DatesWithoutAndWithEraBaseYear()
        Assert.That({gintDate6("240315"), gintDate6("240230"), gintDate6("")}, [Is].EqualTo({20240315, 0, 0}))
        Assert.That({gstrDate6(20240315), gstrDate6(2024031), gstrDate8(20240315)}, [Is].EqualTo({"240315", "", "24-03-15"}))
        Assert.That(gintDate8("24-03-15"), [Is].EqualTo(20240315))
        gudtSettei.srtNengou = 2019
        Assert.That({gintDate6("060315"), gintDate6("060230")}, [Is].EqualTo({20240315, 0}))
        Assert.That({gstrDate6(20240315), gstrDate8(20240315)}, [Is].EqualTo({"060315", "06-03-15"}))
        Assert.That(gintDate8("06-03-15"), [Is].EqualTo(20240315))
    End Sub

    <Test>
    Public Sub ExcelColumnLetters()
        Assert.That({1, 26, 27, 52, 53, 702}.Select(Function(n) gstrExcelCol(n)), [Is].EqualTo({"A", "Z", "AA", "AZ", "BA", "ZZ"}))
    End Sub

    ' Keys added one by one; gintJuni(p) is the entry at place p, equal keys keeping their order.
    <Test>
    Public Sub SortsAreStableInsertionSorts()
        Dim keys() As Double = {3, 1, 2, 1}
        ReDim gdblHikaku(4), gdblTemp(4), gintJuni(4)
        For i As Integer = 1 To 4
            gintSortKensu = i : gdblHikaku(i) = keys(i - 1) : gcoSort()
        Next
        Assert.That(gintJuni.Skip(1), [Is].EqualTo({2, 4, 3, 1}))
        Dim words() As String = {"B", "D", "C", "B"}
        ReDim gstrHikaku(4), gstrTemp(4), gintJuni(4)
        For i As Integer = 1 To 4
            gintSortKensu = i : gstrHikaku(i) = words(i - 1) : gcoSortMoji()
        Next
        Assert.That(gintJuni.Skip(1), [Is].EqualTo({1, 4, 3, 2}))
    End Sub

    ' Rounding srtHasu 5 (half up) on 3 x 33.35 and on the tax: per line (intTax 2) two lines of
    ' 15 give 2 each, per slip (intTax 1) 130 gives 13; the line marked "*" is taxed at 8 %. An
    ' unknown billing code typed first leaves the tax class of the customer's own.
    <TestCase(2, 10 + 2 + 2 + 8)>
    <TestCase(1, 13 + 8)>
    Public Sub SlipTaxPerLineOrPerSlipWithRounding(ByVal intTax As Integer, ByVal dblZei As Double)
        Dim menu As frmMenu01 = Start()
        gudtSettei.sngTax = 10
        gudtSettei.srtHasu = 5
        Dim udt As gutpUTokui = Customer("0001", "東京商事")
        udt.intTax = intTax
        Dim udt2 As gutpUTokui = Customer("0002", "大阪物産")
        udt2.intTax = 3 - intTax
        SaveTokui(udt, udt2)
        Dim frm As Func(Of frmDenp01) = Function() F.frmDenp01
        Run(Act(Sub() menu.btnDenp01.PerformClick()),
            Enter(Function() frm().txtInput1, "241010"),
            Enter(Function() frm().txtInput2, "0001"),
            Enter(Function() frm().txtInput3, "9999"),
            Click(Function() frm().txtInput2),
            Enter(Function() frm().txtInput2, "0001"),
            Enter(Function() frm().txtScode0, ""), Enter(Function() frm().txtHinmei0, "A"),
            Enter(Function() frm().txtSuryo0, "3"), Enter(Function() frm().txtTanka0, "33.35"),
            Enter(Function() frm().txtScode1, ""), Enter(Function() frm().txtHinmei1, "B"),
            Enter(Function() frm().txtSuryo1, "1"), Enter(Function() frm().txtTanka1, "15"),
            Enter(Function() frm().txtScode2, ""), Enter(Function() frm().txtHinmei2, "C"),
            Enter(Function() frm().txtSuryo2, "1"), Enter(Function() frm().txtTanka2, "15"),
            Enter(Function() frm().txtScode3, ""), Enter(Function() frm().txtHinmei3, "米*"),
            Enter(Function() frm().txtSuryo3, "1"), Enter(Function() frm().txtTanka3, "105"),
            Focused(Function() frm().txtScode4),
            Act(Sub() Assert.That(frm().txtKin0.Text, [Is].EqualTo("100"))),
            Keys(frm, "F1"),
            Focused(Function() frm().txtInput1),
            Keys(frm, "F1"))
        Dim kei As gutpDenkei = ReadKei(1)
        Assert.That(kei.dblTotal & "/" & kei.dblZei, [Is].EqualTo("235/" & dblZei))
    End Sub

    ' The mistakes a user meets in a screen: an unknown code and an invalid date keep the focus
    ' in their box; an empty code does too.
    <Test>
    Public Sub UnknownCodeAndInvalidDateAreNotTakenUp()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        Dim frm As Func(Of frmMonita01) = Function() F.frmMonita01
        Dim seen As New List(Of String)
        Dim Note As Func(Of String, Func(Of Boolean)) = Function(strWhat) Act(Sub() seen.Add(strWhat & ":" & frm().ActiveControl.Name & ":" & frm().lblTokui.Text))
        Run(Act(Sub() menu.btnMonita01.PerformClick()),
            Enter(Function() frm().txtInput0, "9999"), Pause(500), Note("unknown"),
            Enter(Function() frm().txtInput0, ""), Pause(500), Note("empty"),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "241399"), Pause(500), Note("date"),
            Keys(frm, "F1"))
        Assert.That(seen, [Is].EqualTo({"unknown:txtInput0:", "empty:txtInput0:", "date:txtInput1:東京商事"}))
    End Sub
End Class
