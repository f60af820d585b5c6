' Holds the program-wide globals and the helpers every module shares: data file paths, Excel
' constants, scratch state for numeric entry and sorting, and conversion routines. gpriHenkanSuji,
' gcoSortMoji and gcoSort take no parameters. Callers set module globals such as gstrPriMoji,
' gstrInpMoji or gintSortKensu, make the call, then read the globals back, so their state carries
' over from one call to the next. The date routines convert between yymmdd or yy-mm-dd text and
' yyyymmdd Integers, using the year offset in gudtSettei.srtNengou. The remaining functions build
' Excel column letters and check and copy data files for backup.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop.Excel
Module modCommon
    ' *** 売上請求STDコード **********************************
    '           処理コード
    '                  YYYYMMDD
    '              作成日 2014/06/10
    ' ************************************************************
    Public gDbSettei As String              '---<< 設定ファイルパス
    Public gDbUTokui As String              '---<< 得意先ファイルパス
    Public gDbSTokui As String              '---<< ＳＴ得意先ファイルパス
    Public gDbNKubun As String              '---<< 入金区分ファイルパス
    Public gDbSKubun As String              '---<< 請求区分ファイル
    Public gDbKKubun As String              '---<< 顧客区分ファイル
    Public gDbChiku As String               '---<< 地区区分ファイル
    Public gDbNouhin As String              '---<< 納品ファイルパス
    Public gDbBunrui As String              '---<< 分類ファイルパス
    Public gDbTantou As String              '---<< 担当者ファイルパス
    Public gDbTani As String                '---<< 単位ファイルパス
    Public gDbSyohin As String              '---<< 商品ファイルパス
    Public gDbUriDen As String              '---<< 売掛伝票データ
    Public gDbShiDen As String              '---<< 仕入伝票データ
    Public gDbJyuDat As String              '---<< 受注伝票データ
    ''' <summary>
    ''' gblnBackupFolder refuses this folder after turning / into \, but adds no trailing \ to it,
    ''' so it must already end in one to match a normalized argument.
    ''' </summary>
    Public gstrMfd As String
    Public gstrHfd As String
    Public gstrExcelDrv As String
    Public gstrBfd As String
    Public gDbTmp001 As String
    Public gDbTmp002 As String
    Public gDbTmp003 As String
    Public gDbDrvNa As String               '---<< 使用ドライブ名
    ''' <summary>
    ''' These Shorts carry the numeric values of the Excel border-edge, border-weight and
    ''' up-direction constants they are named after, so code can pass them as plain numbers.
    ''' </summary>
    Public gcxlEdgeLeft      As Short = 7
    Public gcxlEdgeTop       As Short = 8
    Public gcxlEdgeBottom    As Short = 9
    Public gcxlEdgeRight     As Short = 10
    Public gcxlInsideVertical  As Short = 11
    Public gcxlInsideHorizontal As Short = 12
    Public gcxlHairline      As Short = 1
    Public gcxlThin          As Short = 2
    Public gcxlMedium        As Short = -4138
    Public gcxlUp            As Short = -4162
    Public gstrReadDenpyo As String
    Public gstrCode As String
    Public gintKeyFlg As Integer
    Public gstrMoji As String
    Public gintRet As Integer
    Public gintRecode As Integer
    
    '---<< ソート用変数
    Public gintSortKensu    As Integer      '' ソート件数
    Public gintSortCh       As Integer      '' カウンタ
    Public gintSortChe      As Integer      '' カウンタ2
    Public gintSortCheck    As Integer      '' カウンタ3
    ''' <summary>
    ''' The sort arrays are used from index 1 upward, and index 0 is never touched; they must be
    ''' sized to at least the item count before the first sort step.
    ''' </summary>
    Public gstrHikaku()     As String       '' 比較用
    Public gstrTemp()       As String       '' テンポラリ
    Public gdblHikaku()     As Double       '' 比較用
    Public gdblTemp()       As Double       '' テンポラリ
    ''' <summary>
    ''' After each sort step gintJuni(i) holds the 1-based arrival position of the item now in
    ''' sorted slot i.
    ''' </summary>
    Public gintJuni()       As Integer      '' 順位指定
    Public gintJunban()     As Integer      '' 順番
    Public gstrPriMoji      As String       '' 表示文字
    Public gstrInpMoji      As String       '' 入力文字
    ''' <summary>
    ''' gintKeta is 0 while the integer part is typed and 1 once a point is typed, then 10, 100 and
    ''' 1000 as each decimal arrives; it must be kept between keystrokes.
    ''' </summary>
    Public gintKeta         As Integer      '' 桁数
    Public gintMaxKeta      As Integer      '' 最大桁数
    Public gdblSuji         As Double       '' 数値
    ' *** 売上請求STDコード *******************************************
    ' ***   ファイル名  : modCODE
    ' ***   機能      : 共通関数文
    '                   (変換関数号)
    ' ***   備考      : 全モジュールで共有する関数文
    ' *******************************************************************
    '***********************************************************
    '   変換関数                            パラメータ説明
    ' ***********************************************************
    '  処理:数値変換
    Public Sub gpriHenkanSuji()

        ' Applies the keystroke in gstrInpMoji to the entry shown in gstrPriMoji: it parses the
        ' display, updates gdblSuji, then reformats the display with thousands separators and as
        ' many decimals as have been typed.
        Dim pblnMinus As Boolean
        pblnMinus = False                                       '' マイナスフラグ
        ' A lone minus becomes "-0" so the sign survives while the value is still zero; pblnMinus
        ' reapplies it once the value is rebuilt.
        If gstrPriMoji = "-" Then gstrPriMoji = "-0"
        If gstrPriMoji = "-0" Or gstrPriMoji = "-0." Then
            pblnMinus = True
        End If
        ' A blank display or "-0" restarts entry with gintKeta 0; any other display, commas
        ' included, is parsed back by CDbl.
        If gstrPriMoji = "" Or gstrPriMoji = "-0" Then
            gdblSuji = 0                                        '' 数字
            gintKeta = 0                                        '' 桁数
        Else
            gdblSuji = CDbl(gstrPriMoji)                        '' 数字
        End If
        Select Case gstrInpMoji
            Case "-"
                ' A Double zero cannot show its sign, so the text "-0" holds it and the routine
                ' exits without formatting; a nonzero value just flips sign.
                If gdblSuji = 0 Then
                    gstrPriMoji = "-0" : Exit Sub
                Else
                    gdblSuji = -gdblSuji
                End If
            Case "."
                ' A gintMaxKeta of 0 means integers only, so the point is ignored; a second point
                ' is ignored because gintKeta is already nonzero.
                If gintMaxKeta = 0 Then Exit Sub
                If gintKeta = 0 Then
                    gintKeta = 1                                '' 小数点以下桁数
                    If gstrPriMoji = "" Then
                        gstrPriMoji = "0."
                    ElseIf gstrPriMoji = "-0" Then
                        gstrPriMoji = "-0."
                    Else
                        gstrPriMoji = gstrPriMoji + "."         '' 先頭が小数点表示
                    End If
                End If
            Case "1", "2", "3", "4", "5", _
                 "6", "7", "8", "9", "0"
                ' Integer digits are added away from zero: -12 followed by 3 gives -12*10-3 =
                ' -123.
                If gintKeta = 0 Then                            '' 数字
                    If gdblSuji < 0 Then
                        gdblSuji = gdblSuji * 10 - Val(gstrInpMoji)
                    Else
                        gdblSuji = gdblSuji * 10 + Val(gstrInpMoji)
                    End If
                Else
                    ' Caps the decimals at gintMaxKeta. With 2, gintKeta 1 and 10 pass, but at 100
                    ' Right("100", 2) is "00", so a third decimal is dropped. Otherwise "12."
                    ' followed by 5 gives gintKeta 10 and 12 + 5/10 = 12.5.
                    If Val(Right(Trim(gintKeta), gintMaxKeta)) = 0 Then Exit Sub
                    gintKeta = gintKeta * 10                    '' 小数点以下桁数
                    If gdblSuji < 0 Then                        '' 数字
                        gdblSuji = gdblSuji - Val(gstrInpMoji) / gintKeta
                    Else
                        gdblSuji = gdblSuji + Val(gstrInpMoji) / gintKeta
                    End If
                End If
        End Select
        ' Restores the sign lost when "-0" or "-0." parsed as zero: "-0" followed by 5 gives 5,
        ' negated to -5; "-0." followed by 3 gives -0.3.
        If pblnMinus = True Then
            gdblSuji = -gdblSuji
        End If
        ' A gintKeta of 1 matches no format, so a just-typed point such as "12." stays as built
        ' instead of being formatted away.
        If gintKeta = 0 Then
            gstrPriMoji = Format(gdblSuji, "###,##0")
        Else
            '---小数第１位を表示
            If gintKeta = 10 Then
                gstrPriMoji = Format(gdblSuji, "###,##0.0")
            End If
            '---小数第２位を表示
            If gintKeta = 100 Then
                gstrPriMoji = Format(gdblSuji, "###,##0.00")
            End If
            '---小数第３位を表示
            If gintKeta = 1000 Then
                gstrPriMoji = Format(gdblSuji, "###,##0.000")
            End If

        End If

    End Sub
    '  処理:順列文字処理(１)
    Public Sub gcoSortMoji()
        '第１文字
        If gintSortKensu = 1 Then
            gstrTemp(gintSortKensu) = gstrHikaku(gintSortKensu)
            gintJuni(gintSortKensu) = gintSortKensu
            Exit Sub
        End If
        ' Each call is one insertion step. gstrTemp(1 to gintSortKensu-1) is already sorted and
        ' gstrHikaku(gintSortKensu) is the new item, so calls must come with gintSortKensu 1, 2, 3
        ' in turn. An item not smaller than the last sorted one is appended at once.
        If gstrTemp(gintSortKensu - 1) <= gstrHikaku(gintSortKensu) Then
            gstrTemp(gintSortKensu) = gstrHikaku(gintSortKensu)
            gintJuni(gintSortKensu) = gintSortKensu
            Exit Sub
        End If
        '第２文字からは後ろから比べて新しい順列を求める
        gintSortCh = 1
        ' Walks back from the end, moving each larger item and its gintJuni entry up one slot
        ' until it finds an item <= the new one or reaches the front; the <= test keeps equal
        ' items in arrival order. Example: B and D are sorted with ranks 1 and 2, and C arrives
        ' third. D moves to slot 3, B <= C stops the walk, and C takes slot 2, giving ranks 1, 3,
        ' 2.
        Do
            gintSortCheck = gintSortKensu - gintSortCh
            If gintSortCheck = 0 Then
                '先頭に来る場合
                gintSortChe = gintSortCheck + 1
                gstrTemp(gintSortChe) = gstrHikaku(gintSortKensu)
                gintJuni(gintSortChe) = gintSortKensu
                Exit Do
            ElseIf gstrTemp(gintSortCheck) <= gstrHikaku(gintSortKensu) Then
                gintSortChe = gintSortCheck + 1
                gstrTemp(gintSortChe) = gstrHikaku(gintSortKensu)
                gintJuni(gintSortChe) = gintSortKensu
                Exit Do
            End If
            gintSortChe = gintSortCheck + 1
            gstrTemp(gintSortChe) = gstrTemp(gintSortCheck)
            gintJuni(gintSortChe) = gintJuni(gintSortCheck)

            gintSortCh = gintSortCh + 1
        Loop

    End Sub
    '  処理:順列処理
    Public Sub gcoSort()
        '第１文字
        If gintSortKensu = 1 Then
            ' The same insertion step as gcoSortMoji, run on gdblHikaku and gdblTemp. It writes
            ' the same gintJuni and counters, so a string sort and a number sort cannot run
            ' interleaved.
            gdblTemp(gintSortKensu) = gdblHikaku(gintSortKensu)
            gintJuni(gintSortKensu) = gintSortKensu
            Exit Sub
        End If
        If gdblTemp(gintSortKensu - 1) <= gdblHikaku(gintSortKensu) Then
            gdblTemp(gintSortKensu) = gdblHikaku(gintSortKensu)
            gintJuni(gintSortKensu) = gintSortKensu
            Exit Sub
        End If
        '第２文字からは後ろから比べて新しい順列を求める
        gintSortCh = 1
        Do
            gintSortCheck = gintSortKensu - gintSortCh
            If gintSortCheck = 0 Then
                '先頭に来る場合
                gintSortChe = gintSortCheck + 1
                gdblTemp(gintSortChe) = gdblHikaku(gintSortKensu)
                gintJuni(gintSortChe) = gintSortKensu
                Exit Do
            ElseIf gdblTemp(gintSortCheck) <= gdblHikaku(gintSortKensu) Then
                gintSortChe = gintSortCheck + 1
                gdblTemp(gintSortChe) = gdblHikaku(gintSortKensu)
                gintJuni(gintSortChe) = gintSortKensu
                Exit Do
            End If
            gintSortChe = gintSortCheck + 1
            gdblTemp(gintSortChe) = gdblTemp(gintSortCheck)
            gintJuni(gintSortChe) = gintJuni(gintSortCheck)

            gintSortCh = gintSortCh + 1
        Loop

    End Sub
    '  処理:日付のチェックをします
    Public Function gblnDateCheck(ByVal strDate As String) As Boolean
        Dim dt As Date
        If Date.TryParse(strDate, dt) = True Then
            gblnDateCheck = True
        Else
            gblnDateCheck = False
        End If
    End Function
    '  処理:西暦年月日をyymmddに変換
    Public Function gintDate6(ByVal strHi As String) As Integer
        Dim strYY As String
        If Trim(strHi) = "" Then
            gintDate6 = 0
            Exit Function
        End If
        ' The input is yymmdd. With srtNengou 0 the year is 2000 + yy; otherwise year yy maps to
        ' srtNengou + yy - 1, and CInt needs the first two characters to be digits. With srtNengou
        ' 2000, "060315" gives 2005/03/15 and returns 20050315.
        If gudtSettei.srtNengou = 0 Then
            strYY = "20" + Left(strHi, 2)
        Else
            strYY = Trim(CInt(Left(strHi, 2)) + gudtSettei.srtNengou - 1)
        End If
        strYY = strYY & "/" & Mid(strHi, 3, 2)
        strYY = strYY & "/" & Right(strHi, 2)
        If gblnDateCheck(strYY) = True Then
            gintDate6 = Val(Left(strYY, 4))
            gintDate6 = gintDate6 * 100 + Val(Mid(strHi, 3, 2))
            gintDate6 = gintDate6 * 100 + Val(Right(strHi, 2))
        Else
            gintDate6 = 0
        End If

    End Function
    '  処理:西暦年月日をyymmddに変換
    Public Function gstrDate6(ByVal intHi As Integer) As String
        Dim strYY As String
        Dim intYY As Integer
        Dim strHi As String
        ' Accepts only 8-digit yyyymmdd values; anything else returns an empty string.
        If Len(Trim(intHi)) <> 8 Then
            gstrDate6 = ""
            Exit Function
        End If
        strHi = Left(Trim(intHi), 4) & "/"
        strHi = strHi & Mid(Trim(intHi), 5, 2) & "/"
        strHi = strHi & Right(Trim(intHi), 2)
        If gblnDateCheck(strHi) = True Then
            If gudtSettei.srtNengou = 0 Then
                intYY = Fix(intHi / 10000)
            Else
                ' Reverses the offset used by gintDate6: with srtNengou 2000, 20050315 gives year
                ' 2005 - 2000 + 1 = 6 and the result "060315".
                intYY = Fix(intHi / 10000) - gudtSettei.srtNengou + 1
            End If
            strYY = Right(Trim(100 + intYY), 2)
            strYY = strYY & Mid(Trim(intHi), 5, 2)
            strYY = strYY & Right(Trim(intHi), 2)
            gstrDate6 = Right(strYY, 6)
        Else
            gstrDate6 = ""
        End If
    End Function

    '  処理:西暦年月日をyymmddに変換
    Public Function gintDate8(ByVal strHi As String) As Integer
        ' Reads the yy-mm-dd layout that gstrDate8 writes. The month is taken from characters 4
        ' and 5 and the day from the last two, so the character at position 3 is skipped and may
        ' be anything. Unlike gintDate6, there is no blank check first.
        Dim strYY As String
        If gudtSettei.srtNengou = 0 Then
            strYY = "20" + Left(strHi, 2)
        Else
            strYY = Trim(CInt(Left(strHi, 2)) + gudtSettei.srtNengou - 1)
        End If
        strYY = strYY + "/" + Mid(strHi, 4, 2)
        strYY = strYY + "/" + Right(strHi, 2)

        ' As in gintDate6, the year comes from the string just checked, offset included.
        If gblnDateCheck(strYY) = True Then
            gintDate8 = Val(Left(strYY, 4))
            gintDate8 = gintDate8 * 100 + Val(Mid(strHi, 4, 2))
            gintDate8 = gintDate8 * 100 + Val(Right(strHi, 2))
        Else
            gintDate8 = 0
        End If
    End Function
    '  処理:西暦年月日をyymmddに変換
    Public Function gstrDate8(ByVal intHi As Integer) As String
        Dim strYY As String
        Dim strHi As String
        Dim intYY As Integer
        If Len(Trim(intHi)) <> 8 Then
            gstrDate8 = ""
            Exit Function
        End If
        strHi = Left(Trim(intHi), 4) & "/"
        strHi = strHi & Mid(Trim(intHi), 5, 2) & "/"
        strHi = strHi & Right(Trim(intHi), 2)
        If gblnDateCheck(strHi) = True Then
            If gudtSettei.srtNengou = 0 Then
                intYY = Fix(intHi / 10000)
            Else
                intYY = Fix(intHi / 10000) - gudtSettei.srtNengou + 1
            End If
            ' Adding 100 pads the year to two digits, as in gstrDate6: year 6 gives "06-03-15".
            strYY = Right(Trim(100 + intYY), 2) & "-"
            strYY = strYY & Mid(Trim(intHi), 5, 2) & "-"
            strYY = strYY & Right(Trim(intHi), 2)
            gstrDate8 = Right(strYY, 8)
        Else
            gstrDate8 = ""
        End If
    End Function
    '  処理:Excelの列をセット
    Public Function gstrExcelCol(ByVal intRec As Integer) As String
        ' Converts a 1-based column number to Excel letters, at most two, which covers 1 to 702 (A
        ' to ZZ).
        Dim intRet As Integer
        Dim intJicho As Integer
        Dim strCol As String
        intRet = intRec
        intJicho = 0
        If intRet > 26 Then
            ' Counts whole 26s while more than 26 remain, so the last letter stays in 1 to 26: 28
            ' gives "AB", 52 gives "AZ" and 53 gives "BA".
            Do Until intRet - 26 <= 0
                intRet = intRet - 26
                intJicho = intJicho + 1
            Loop
            strCol = Chr(intJicho + &H40) & Chr(intRet + &H40)
            gstrExcelCol = strCol
        Else
            strCol = Chr(intRet + &H40)
            gstrExcelCol = strCol
        End If
    End Function
    '  処理:プログラムフォルダ以外のフォルダか確認します(バックアップ・リストア)
    Public Function gblnBackupFolder(ByVal strFolder As String) As Boolean
        strFolder = Replace(Trim(strFolder), "/", "\")
        If Right(strFolder, 1) <> "\" Then strFolder = strFolder & "\"
        ' The argument is normalized first, so "D:/Bk" becomes "D:\Bk\". A blank argument has
        ' become "\" and is rejected, as is the program folder gstrMfd, compared without regard to
        ' case.
        gblnBackupFolder = (strFolder <> "\" And StrComp(strFolder, Replace(gstrMfd, "/", "\"), CompareMethod.Text) <> 0)
    End Function
    '  処理:データファイル(設定・マスタ・UriDen.*)を複写し、その個数を返します
    Public Function gintCopyData(ByVal strFrom As String, ByVal strTo As String) As Integer
        ' strFrom and strTo are joined to file names directly, so both must end with a separator.
        ' The names are collected first and copied afterwards.
        Dim strFile As String
        Dim colFiles As New Collection
        For Each strFile In New String() {"Settei.dat", "UTokui.dat", "Syohin.dat", "NKubun.dat"}
            If Dir(strFrom & strFile) <> "" Then colFiles.Add(Dir(strFrom & strFile))
        Next
        ' Dir() with no argument continues the UriDen.* search, so no other Dir call may run
        ' inside this loop.
        strFile = Dir(strFrom & "UriDen.*")
        Do While strFile <> ""
            colFiles.Add(strFile)
            strFile = Dir()
        Loop
        For Each strFile In colFiles
            FileCopy(strFrom & strFile, strTo & strFile)
        Next
        gintCopyData = colFiles.Count
    End Function
End Module
