' J9 invoice monitor, J10 ledger monitor, J11-J16 the Excel reports.
<TestFixture, NonParallelizable>
Public Class ReportTests
    ' Rows of a monitor's grid, columns date, text, quantity, price, amount, balance, joined by "/".
    Private Shared Function Rows(ByVal grid As DataGridView) As String()
        ' Only the first six columns are read. CStr of an empty cell's Nothing gives an empty
        ' string, so blank cells show as nothing between slashes, as in /前回請求額////1,000.
        Return Enumerable.Range(0, grid.RowCount).Select(Function(r) String.Join("/", Enumerable.Range(0, 6).Select(Function(c) CStr(grid(c, r).Value)))).ToArray()
    End Function

    ' A previous balance of 1,000; a 10 % sale, an 8 % sale (marked "*") and a payment; the tax
    ' is worked out per invoice (intTax 0) at 10 % and 8 %.
    Public Shared Sub SaveBillingData()
        ' sngTax is set in memory on gudtSettei, not written to Settei.dat. The data: previous
        ' balance 1,000; 商品A 2 × 1,000 = 2,000 at 10 %; 米* 500 at 8 %; a payment of 300, kind 1.
        ' 来月分 is dated 2024-11-05, after the 241031 closing the tests use, so it must not appear.
        gudtSettei.sngTax = 10
        SaveTokui(Customer("0001", "東京商事", 1000))
        ' The sale lines point at kei records 1 to 3 through intDen, with srtGyo 99; the payment
        ' has neither.
        SaveUriDen("DAT", Line(20241005, 1, 1, "商品A", 2, 1000, 1, 99), Line(20241010, 1, 2, "米*", 1, 500, 2, 99),
                   Line(20241015, 1, -1, "現金", 1, 300), Line(20241105, 1, 1, "来月分", 1, 9999, 3, 99))
        Dim kei As New gutpDenkei
        kei.intTokui = 1
        ' All three kei records carry intTokui 1, one for each intDen used above.
        SaveKei(kei, kei, kei)
    End Sub

    <Test>
    Public Sub J09_InvoiceMonitorShowsLinesTaxAndBalance()
        Dim menu As frmMenu01 = Start()
        SaveBillingData()
        Dim frm As Func(Of frmMonita01) = Function() F.frmMonita01
        Dim h As Func(Of frmUTokui_h) = Function() F.frmUTokui_h
        Dim shown As String() = Nothing
        ' The customer comes from the lookup (F5, a search with F3, then Return on the first row),
        ' and the closing date 241031 is typed into txtInput1.
        Run(Act(Sub() menu.btnMonita01.PerformClick()),
            Focused(Function() frm().txtInput0),
            Keys(frm, "F5"),
            Keys(h, "F3"),
            Focused(Function() h().grdGrid),
            Keys(h, "Return"),
            Enter(Function() frm().txtInput1, "241031"),
            Focused(Function() frm().txtInput0),
            Keys(frm, "F3"),
            Focused(Function() frm().grdGrid),
            Act(Sub() shown = Rows(frm().grdGrid)),
            Keys(frm, "F1"), Focused(Function() frm().txtInput0), Keys(frm, "F1"))
        ' Balance trace: 1,000 + 2,000 = 3,000, then + 500 = 3,500, then − 300 = 3,200. Tax 2,000
        ' × 10 % = 200 gives 3,400, and tax 500 × 8 % = 40 gives 3,440; 来月分 is absent.
        Assert.That(shown, [Is].EqualTo({"/前回請求額////1,000",
                                         "24-10-05/商品A/2/1,000/2,000/3,000",
                                         "24-10-10/米*/1/500/500/3,500",
                                         "24-10-15/現金//入金/300/3,200",
                                         "/消費税10%(対象金額2,000)///200/3,400",
                                         "/消費税8%(対象金額500)///40/3,440"}))
    End Sub

    ' Closing the window while the list is being built stops the list, as F1 does; the screen
    ' stays until it is closed again.
    <Test>
    Public Sub J09_InvoiceMonitorStopsItsListWhenClosed()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        ' 300 identical lines of 10 each make a list that is still filling when alt+F4 arrives
        ' after more than five rows.
        SaveUriDen("DAT", Enumerable.Range(1, 300).Select(Function(i) Line(20241005, 1, 1, "商品", 1, 10)).ToArray())
        Dim frm As Func(Of frmMonita01) = Function() F.frmMonita01
        Run(Act(Sub() menu.btnMonita01.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Focused(Function() frm().txtInput1),
            Keys(frm, "F3"),
            WaitFor(Function() frm().grdGrid.RowCount > 5),
            Keys(frm, "alt+F4"),
            Focused(Function() frm().grdGrid),
            Act(Sub() Assert.That(frm().grdGrid.RowCount, [Is].LessThan(301))),
            Keys(frm, "F1"), Focused(Function() frm().txtInput0), Keys(frm, "F1"))
        ' After the interrupted list (fewer than 301 rows) and two F1 presses, no frmMonita01
        ' remains open.
        Assert.That(Application.OpenForms.Cast(Of Form).Count(Function(f) f.Name = "frmMonita01"), [Is].EqualTo(0))
    End Sub

    ' The ledger opens with 元帳繰越 (dblKin2) plus what came before the period, then lists the
    ' period's lines of the year file and the current file in date order.
    <Test>
    Public Sub J10_LedgerMonitorCarriesBalanceAndSortsByDate()
        Dim menu As frmMenu01 = Start()
        Dim udt As gutpUTokui = Customer("0001", "東京商事")
        udt.dblKin2 = 10000
        SaveTokui(udt)
        ' Opening trace: 10,000 carried plus the NEN sale of 3,000 dated 2024-04-05, before
        ' 240501, gives 13,000. 商品B 2 × 500 = 1,000 makes 14,000, and the 2,000 payment leaves
        ' 12,000. The DAT line of 05-03 comes before the NEN line of 05-10, so the two files are
        ' merged by date.
        SaveUriDen("NEN", Line(20240405, 1, 1, "前月分", 1, 3000), Line(20240510, 1, -1, "振込", 1, 2000))
        SaveUriDen("DAT", Line(20240503, 1, 1, "商品B", 2, 500))
        Dim frm As Func(Of frmMonita02) = Function() F.frmMonita02
        Dim shown As String() = Nothing
        Run(Act(Sub() menu.btnMonita02.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "240501"),
            Enter(Function() frm().txtInput2, "240531"),
            Focused(Function() frm().txtInput0),
            Keys(frm, "F3"),
            Focused(Function() frm().grdGrid),
            Act(Sub() shown = Rows(frm().grdGrid)),
            Keys(frm, "F1"), Focused(Function() frm().txtInput0), Keys(frm, "F1"))
        Assert.That(shown, [Is].EqualTo({"/前回請求額////13,000",
                                         "24-05-03/商品B/2/500/1,000/14,000",
                                         "24-05-10/振込//入金/2,000/12,000"}))
    End Sub

    ' Printed invoice: the summary row and the lines billed up to the billing date, with the tax
    ' lines worked out for the invoice.
    <Test>
    Public Sub J11_InvoicePrinted()
        Dim menu As frmMenu01 = Start()
        SaveBillingData()
        ' The shop name is set in memory after SaveBillingData and is expected in cell R3.
        gudtSettei.strNa = "山田商店"
        Dim frm As Func(Of frmExcel01) = Function() F.frmExcel01
        Run(Act(Sub() menu.btnExcel01.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "0001"),
            Enter(Function() frm().txtInput2, "241031"),
            Focused(Function() frm().txtInput3),
            WaitFor(Function() frm().btnF3.Visible),
            Keys(frm, "F3"),
            WaitFor(Function() frm().btnF1.Text = "終了(F1)" AndAlso frm().txtInput0.Focused),
            Keys(frm, "F1"))
        Dim page = Cells("請求書_PrintOut1.xlsx")
        ' One page only: a second PrintOut file must not exist.
        Assert.That(IO.File.Exists(Folder & "請求書_PrintOut2.xlsx"), [Is].False)
        ' Summary trace: previous 1,000 (B12), paid 300 (F12), 700 left (J12). The 10 % sales give
        ' 2,000 + tax 200 = 2,200 (N12, N13) and the 8 % sales 500 + 40 = 540 (R12, R13). The
        ' total is 700 + 2,200 + 540 = 3,440 (Z12), and W1, Z1 and AB1 split the date 241031.
        Assert.That({"R3", "W1", "Z1", "AB1", "B6", "B12", "F12", "J12", "N12", "N13", "R12", "R13", "Z12", "B45"}.Select(Function(c) If(page.ContainsKey(c), page(c), "")),
                    [Is].EqualTo({"山田商店", "24", "10", "31", "東京商事  様", "1000", "300", "700", "2200", "(税200)", "540", "(税40)", "3440", "1"}))
        ' Rows 16 to 21 hold the three lines, with the payment shown as 御入金 in column U, then two
        ' tax lines with the 8 % rate padded to two characters. The sixth row is empty, so 来月分 is
        ' not printed.
        Assert.That(Enumerable.Range(16, 6).Select(Function(r) String.Join("/", {"B", "F", "R", "U", "Z"}.Select(Function(c) If(page.ContainsKey(c & r), page(c & r), "")))),
                    [Is].EqualTo({"24-10-05/商品A/2/1000/2000", "24-10-10/米*/1/500/500", "24-10-15/現金//御入金/300",
                                  "/外税消費税10%(対象金額2,000)///200", "/外税消費税 8%(対象金額500)///40", "////"}))
    End Sub

    ' Cells of a row as "A/B/C..." for the given columns.
    Private Shared Function Row(ByVal sheet As Dictionary(Of String, String), ByVal intRow As Integer, ByVal strCols As String) As String
        ' Each character of strCols is one column letter, so only columns A to Z can be named; a
        ' cell without contents gives an empty field, as in 0002/大阪物産/500//500///500.
        Return String.Join("/", strCols.Select(Function(c) If(sheet.ContainsKey(c & intRow), sheet(c & intRow), "")))
    End Function

    <Test>
    Public Sub J12_BillingListWorkbook()
        Dim menu As frmMenu01 = Start()
        SaveBillingData()
        ' Writes customer 0002 with 500 in dblKin1 straight into record 2, beside the record
        ' SaveBillingData wrote; it has no lines.
        FileOpen(90, Folder & "UTokui.dat", OpenMode.Random, , , Len(gudtUTokui))
        FilePut(90, Customer("0002", "大阪物産", 500), 2)
        FileClose(90)
        Dim frm As Func(Of frmExcel02) = Function() F.frmExcel02
        Run(Act(Sub() menu.btnExcel02.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "0002"),
            Enter(Function() frm().txtInput2, "241031"),
            Focused(Function() frm().txtInput3),
            WaitFor(Function() frm().btnF3.Visible),
            Act(Sub() frm().txtInput2.Text = "241130"),
            Keys(frm, "F3"),
            CloseWindow("請求一覧表.xlsx"),
            Keys(frm, "F1"))
        Dim sheet = Cells("請求一覧表.xlsx")
        ' txtInput2 was changed to 241130 without Enter, yet the sheet must still say 241031, so
        ' 来月分 (9,999 on 2024-11-05) is not counted.
        Assert.That(Row(sheet, 3, "A"), Does.StartWith("期間=241031締め"), "a date typed over without Enter is not the one used")
        ' 0001: 1,000 previous, 300 paid, 700 left, sales 2,500 (2,000 + 500), tax 240 (200 + 40)
        ' and total 3,440, then the 10 % pair 2,000/200 and the 8 % pair 500/40.
        Assert.That(Row(sheet, 5, "ABCDEFGHJKLMNOP"), [Is].EqualTo("0001/東京商事/1000/300/700/2500/240/3440/2000/200/500/40///"))
        Assert.That(Row(sheet, 6, "ABCDEFGH"), [Is].EqualTo("0002/大阪物産/500//500///500"))
        ' Totals: 1,000 + 500 = 1,500 previous, 300 paid, and 3,440 + 500 = 3,940 billed.
        Assert.That(Row(sheet, 7, "BCDH"), [Is].EqualTo("合計/1500/300/3940"))
    End Sub

    ' 5,000 carried in the ledger (dblKin2); a sale before the period; in the period a sale, a
    ' payment and a 消費税 line. A second customer has only a carried balance.
    Private Shared Sub SaveLedgerData()
        ' Only the NEN sale of 2024-04-10 falls before the 240501 to 240531 period that J13 and
        ' J14 use. The 消費税 line is a sale line (intSyo 1) of 300.
        gudtSettei.sngTax = 10
        Dim udt As gutpUTokui = Customer("0001", "東京商事")
        udt.dblKin2 = 5000
        Dim udt2 As gutpUTokui = Customer("0002", "大阪物産")
        udt2.dblKin2 = 700
        SaveTokui(udt, udt2)
        SaveUriDen("NEN", Line(20240410, 1, 1, "前期", 1, 1000))
        SaveUriDen("DAT", Line(20240510, 1, 1, "商品", 2, 1500), Line(20240520, 1, -1, "振込", 1, 800), Line(20240531, 1, 1, "消費税", 1, 300))
    End Sub

    <Test>
    Public Sub J13_CustomerSummaryWorkbook()
        Dim menu As frmMenu01 = Start()
        SaveLedgerData()
        Dim frm As Func(Of frmExcel03) = Function() F.frmExcel03
        Run(Act(Sub() menu.btnExcel03.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "0002"),
            Enter(Function() frm().txtInput2, "240501"),
            Enter(Function() frm().txtInput3, "240531"),
            WaitFor(Function() frm().btnF3.Visible),
            Keys(frm, "F3"),
            CloseWindow("得意先集計表.xlsx"),
            Keys(frm, "F1"))
        Dim sheet = Cells("得意先集計表.xlsx")
        ' 0001 trace: 5,000 carried + 1,000 before the period = 6,000, and 800 paid leaves 5,200.
        ' Sales of 2 × 1,500 = 3,000 and the 消費税 line's 300 bring it to 8,500.
        Assert.That(Row(sheet, 5, "ABCDEFGHIJ"), [Is].EqualTo("0001/東京商事/6000/800/5200/3000/300/8500/300/0"))
        Assert.That(Row(sheet, 6, "ABCDEFGHIJ"), [Is].EqualTo("0002/大阪物産/700/0/700/0/0/700/0/0"))
        ' Totals: 6,000 + 700 = 6,700 opening and 8,500 + 700 = 9,200 closing.
        Assert.That(Row(sheet, 7, "BCH"), [Is].EqualTo("合計/6700/9200"))
    End Sub

    <Test>
    Public Sub J14_CustomerLedgerPrinted()
        Dim menu As frmMenu01 = Start()
        SaveLedgerData()
        Dim frm As Func(Of frmExcel04) = Function() F.frmExcel04
        Run(Act(Sub() menu.btnExcel04.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "0002"),
            Enter(Function() frm().txtInput2, "240501"),
            Enter(Function() frm().txtInput3, "240531"),
            WaitFor(Function() frm().btnF3.Visible),
            Keys(frm, "F3"),
            WaitFor(Function() frm().btnF3.Visible),
            Keys(frm, "F1"))
        Dim page = Cells("売上台帳tmp_PrintOut1.xlsx")
        Assert.That(Row(page, 2, "A") & "|" & Row(page, 3, "A"), [Is].EqualTo("0001 東京商事|期間=240501 ～ 240531"))
        ' Running balance: 6,000 carried, + 3,000 = 9,000, then − 800 = 8,200 with the payment
        ' text prefixed 入金＞＞, then + 300 = 8,500, then an empty row.
        Assert.That(Enumerable.Range(5, 5).Select(Function(r) Row(page, r, "ABCDEF")),
                    [Is].EqualTo({"/繰越////6000", "24-05-10/商品/2/1500/3000/9000", "24-05-20/入金＞＞振込//入金/800/8200",
                                  "24-05-31/消費税/1/300/300/8500", "/////"}))
        Using book As New ClosedXML.Excel.XLWorkbook(Folder & "売上台帳tmp_PrintOut1.xlsx")
            ' A4, the row above the first data row, must keep a medium top border.
            Assert.That(book.Worksheet(1).Cell("A4").Style.Border.TopBorder, [Is].EqualTo(ClosedXML.Excel.XLBorderStyleValues.Medium))
        End Using
        Assert.That(IO.File.Exists(Folder & "売上台帳tmp_PrintOut2.xlsx"), [Is].False, "a customer with only a carried balance, while chkPrint is checked")
        ' The book 売上台帳tmp.xlsx must have no contents left in A6.
        Assert.That(Row(Cells("売上台帳tmp.xlsx"), 6, "A"), [Is].EqualTo(""))
    End Sub

    ' No start date: every year file is read once (UriDen.024 here), then the current file.
    <Test>
    Public Sub J15_SalesDetailWorkbookWithBlankStartDate()
        Dim menu As frmMenu01 = Start()
        SaveBillingData()
        ' Year file 024 holds a sale older than any DAT line; with no start date it is listed
        ' first.
        SaveUriDen("024", Line(20240310, 1, 1, "旧", 1, 400))
        Dim frm As Func(Of frmExcel05) = Function() F.frmExcel05
        ' Down leaves txtInput2 with no date, which is the blank start date this test needs.
        Run(Act(Sub() menu.btnExcel05.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "0001"),
            Focused(Function() frm().txtInput2),
            Keys(frm, "Down"),
            Enter(Function() frm().txtInput3, "241031"),
            WaitFor(Function() frm().btnF3.Visible),
            Keys(frm, "F3"),
            CloseWindow("売上明細一覧表.xlsx"),
            Keys(frm, "F1"))
        Dim sheet = Cells("売上明細一覧表.xlsx")
        ' Rows: 旧 400 from UriDen.024, then 商品A 2,000 and 米* 500 from DAT. The payment is not a
        ' sale and 来月分 falls after 241031, so 売上合計 = 400 + 2,000 + 500 = 2,900.
        Assert.That(Enumerable.Range(5, 5).Select(Function(r) Row(sheet, r, "ABCDEFG")),
                    [Is].EqualTo({"0001/東京商事/24-03-10/旧/1/400/400", "0001/東京商事/24-10-05/商品A/2/1000/2000",
                                  "0001/東京商事/24-10-10/米*/1/500/500", "/売上合計/////2900", "//////"}))
        ' Looking for year files must leave fewer than 40 UriDen.* files in the folder.
        Assert.That(IO.Directory.GetFiles(Folder, "UriDen.*").Length, [Is].LessThan(40))
    End Sub

    ' Two payments in the year file and the current file, no start date: a row each under its
    ' kind's column, then the 入金合計 row.
    <Test>
    Public Sub J16_PaymentDetailWorkbookTotalsTwoPayments()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("0001", "東京商事"))
        ' Kinds 1 and 2 land at records 1 and 2 of NKubun.dat.
        SaveKind(1, "現金")
        SaveKind(2, "振込")
        SaveUriDen("024", Line(20240915, 1, -1, "現金", 1, 300))
        SaveUriDen("DAT", Line(20241005, 1, 1, "商品A", 1, 999), Line(20241020, 1, -2, "振込", 1, 1200))
        Dim frm As Func(Of frmExcel06) = Function() F.frmExcel06
        Run(Act(Sub() menu.btnExcel06.PerformClick()),
            Enter(Function() frm().txtInput0, "0001"),
            Enter(Function() frm().txtInput1, "0001"),
            Focused(Function() frm().txtInput2),
            Keys(frm, "Down"),
            Enter(Function() frm().txtInput3, "241031"),
            WaitFor(Function() frm().btnF3.Visible),
            Keys(frm, "F3"),
            CloseWindow("入金明細一覧表.xlsx"),
            Keys(frm, "F1"))
        Dim sheet = Cells("入金明細一覧表.xlsx")
        ' Row 4 is the header. The 現金 payment (kind 1, from UriDen.024) sits in column E and the
        ' 振込 one (kind 2) in F, while その他 in O stays empty on each line and is 0 in the total.
        ' 入金合計 = 300 + 1,200 = 1,500, and the 999 sale is not listed.
        Assert.That(Enumerable.Range(4, 4).Select(Function(r) Row(sheet, r, "ABCDEFO")),
                    [Is].EqualTo({"得意先C/得意先名/日付/入金額/現金/振込/その他", "0001/東京商事/24-09-15/300/300//",
                                  "0001/東京商事/24-10-20/1200//1200/", "/入金合計//1500/300/1200/0"}))
    End Sub
End Class
