' J1 start, J2 settings, J8 sort, J19 backup, J20 restore.
<TestFixture, NonParallelizable>
Public Class ToolsTests
    <Test>
    Public Sub J01_StartCreatesSetteiAndMenuShowsCompanyName()
        ' Start runs the start form, which writes Settei.dat; the menu it returns is disposed at
        ' once because only the file is checked.
        Start().Dispose()
        ' 444 bytes is one settings record.
        Assert.That(FileLen(Folder & "Settei.dat"), [Is].EqualTo(444))
        Dim udt As gutpSettei = ReadSettei()
        udt.strNa = "山田商店"
        ' The record is written back as record 1 of a random-access file whose record length is
        ' that of the structure, so the start form reads the changed name.
        FileOpen(90, Folder & "Settei.dat", OpenMode.Random, , , Len(udt))
        FilePut(90, udt, 1)
        FileClose(90)
        ' Showing the start form again reads the file afresh and puts the name into the menu
        ' title.
        F.frmStart01.Show()
        Assert.That(F.frmMenu01.lblTytle.Text, [Is].EqualTo("山田商店"))
    End Sub

    ' The real start in its own process: the menu window opens and 終了 (focused) ends the program.
    <Test>
    Public Sub J01_ProgramStartsAndEndButtonEndsIt()
        ' Start prepares the data files; its menu is disposed because the program under test runs
        ' in its own mono process.
        Start().Dispose()
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & Folder & "WindowsApplication1.exe""") With {.UseShellExecute = False})
            ' The X server's active window is polled up to 100 times, 200 ms apart, which gives
            ' about 20 seconds for the menu to appear.
            For i As Integer = 1 To 100
                If XActiveWindow("getactivewindow getwindowname") = "作業メニュー" Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Assert.That(XActiveWindow("getactivewindow getwindowname"), [Is].EqualTo("作業メニュー"))
            Threading.Thread.Sleep(1000)
            Process.Start("xdotool", "key Return").WaitForExit()
            Dim blnEnded As Boolean = p.WaitForExit(20000)
            ' A process that does not end within 20 seconds is killed before the assert fails, so
            ' no program is left running for the later tests.
            If Not blnEnded Then p.Kill()
            Assert.That(blnEnded, [Is].True, "the program did not end")
        End Using
    End Sub

    <Test>
    Public Sub J02_SettingsSavedWithF1AndMenuShowsNewName()
        Dim menu As frmMenu01 = Start()
        ' The 8 typed into txtInput00 is the tax rate that is checked below, and txtInput03 takes
        ' the company name.
        Run(Act(Sub() menu.btnMente01.PerformClick()),
            Enter(Function() F.frmMente01.txtInput00, "8"),
            Focused(Function() F.frmMente01.txtInput01),
            Click(Function() F.frmMente01.txtInput03),
            Enter(Function() F.frmMente01.txtInput03, "鈴木商会"),
            Keys(Function() F.frmMente01, "F1"))
        Assert.That(menu.lblTytle.Text, [Is].EqualTo("鈴木商会"))
        Assert.That(menu.IsDisposed, [Is].False)
        ' The name read back is padded in the file, hence the Trim.
        Dim udt As gutpSettei = ReadSettei()
        Assert.That(Trim(udt.strNa), [Is].EqualTo("鈴木商会"))
        Assert.That(udt.sngTax, [Is].EqualTo(8))
    End Sub

    <Test>
    Public Sub J08_SortKeepsSlipLinesTogetherInDateOrder()
        Dim menu As frmMenu01 = Start()
        SaveTokui(Customer("1", "A"))
        ' Slip 1, dated 20241010, has two lines; slip 2, dated 20241005, has one.
        SaveUriDen("DAT", Line(20241010, 1, 1, "slip1-1", 1, 100, 1, 1), Line(20241010, 1, 1, "slip1-2", 1, 200, 1, 99),
                   Line(20241005, 1, 1, "slip2-1", 1, 300, 2, 99))
        ' The first Answer confirms the sort and the second closes the result message.
        Run(Act(Sub() menu.btnSortHi01.PerformClick()),
            Keys(Function() F.frmSortHi01, "F3"),
            Answer(DialogResult.OK), Answer())
        ' The earlier slip comes first, and slip 1's two lines stay together in line order.
        Assert.That(ReadUriDen().Select(Function(r) Trim(r.strTeki)), [Is].EqualTo({"slip2-1", "slip1-1", "slip1-2"}))
        ' The BAK file keeps the records in their order before the sort.
        Assert.That(ReadUriDen("BAK").Select(Function(r) Trim(r.strTeki)), [Is].EqualTo({"slip1-1", "slip1-2", "slip2-1"}))
        Assert.That(Messages.Last(), [Is].EqualTo("正常に並べ替えられました。"))
    End Sub

    <Test>
    Public Sub J19_J20_BackupThenRestoreBringsBackCustomer()
        Dim menu As frmMenu01 = Start()
        gudtSettei.strNa = "元の会社"
        ' The company name is stored in the settings file so that the backup copies it.
        FileOpen(90, Folder & "Settei.dat", OpenMode.Random, , , Len(gudtSettei))
        FilePut(90, gudtSettei, 1)
        FileClose(90)
        SaveTokui(Customer("1", "元の名前"))
        SaveUriDen("DAT", Line(20241010, 1, 1, "x", 1, 100))
        Run(Act(Sub() menu.btnBackUp.PerformClick()),
            Keys(Function() F.frmBackup, "Return F3"),
            Answer())
        ' Three files are copied into BACKUP under the program's folder, and that folder is what
        ' gstrBfd then holds.
        Assert.That(Messages.Last(), [Is].EqualTo("3個のファイルをバックアップしました。"))
        Assert.That(IO.File.Exists(Folder & "BACKUP/UTokui.dat"), [Is].True)
        Assert.That(gstrBfd, [Is].EqualTo(gstrMfd & "BACKUP"))

        ' The customer and the company name are changed after the backup, so only the restore can
        ' bring the old ones back.
        SaveTokui(Customer("1", "変えた名前"))
        gudtSettei.strNa = "別の会社"
        Run(Act(Sub() menu.btnRestore.PerformClick()),
            Keys(Function() F.frmRestore, "Return F3"),
            Answer(DialogResult.OK), Answer())
        Assert.That(Trim(ReadTokui()(0).strName), [Is].EqualTo("元の名前"))
        ' The restore also reloads the settings, so the menu title shows the old name again.
        Assert.That(menu.lblTytle.Text, [Is].EqualTo("元の会社"))
    End Sub

    <Test>
    Public Sub J19_ProgramFolderIsRefusedAsBackupFolder()
        Dim menu As frmMenu01 = Start()
        ' Typing the program's own folder is refused with a message; F3 is then hidden, so F1 is
        ' the only way out.
        Run(Act(Sub() menu.btnBackUp.PerformClick()),
            Click(Function() F.frmBackup.txtInput0),
            Enter(Function() F.frmBackup.txtInput0, gstrMfd),
            Answer(),
            WaitFor(Function() Not F.frmBackup.btnF3.Visible),
            Keys(Function() F.frmBackup, "F1"))
        Assert.That(Messages, [Is].EqualTo({"出力先として無効なフォルダです。"}))
        Assert.That(IO.Directory.Exists(Folder & "BACKUP"), [Is].False)
    End Sub
End Class
