''' <summary>
''' Looks up customer, product and delivery-class records in random-access files and leaves the
''' record it reads in a shared module-level buffer for the caller. The customer and product lookups
''' scan records from 1 upward, clearing the buffer before each read, and return the record number
''' of the first match, or 0 with a cleared buffer. The delivery-class lookup skips the search and
''' reads by record number taken from the code. Each lookup opens and closes file number 15 within
''' one call, so none may run while 15 is already open.
''' </summary>
Module modDbRead

    '**--------------------------------------------------**
    '** 機能     : DB(得意先マスタ)参照
    '** 返り値   : 
    '** 機能説明 : 
    '** 備考     : 
    '**--------------------------------------------------**
    Public Function gintTokui(ByVal strCode As String) As Long

        Dim loopRec         As Long
        Dim flgRecord       As Boolean

        '初期化
        flgRecord = False
        ' An empty code skips the file and falls through to the not-found path, returning 0.
        If strCode <> "" Then
            ''ファイルオープン
            FileOpen(15, gDbUTokui, OpenMode.Random, , , Len(gudtUTokui))
            ''読込ループ
            loopRec = 0
            ' The loop count is file length over record length: a 3000-byte file with 300-byte
            ' records gives 10 reads.
            While loopRec < (LOF(15) / Len(gudtUTokui))
                loopRec = loopRec + 1
                ''初期化
                Call gTokuiStrClear()
                ' The record read stays in gudtUTokui. The match that follows trims the stored
                ' code but not strCode, so a code with padding never matches.
                FileGet(15, gudtUTokui, loopRec)
                ''検索
                If strCode = Trim(gudtUTokui.strCode) Then
                    ' Record numbers start at 1, which leaves 0 free to mean not found.
                    gintTokui = loopRec
                    flgRecord = True
                    Exit While
                End If
            End While
            ''ファイルクローズ
            FileClose(15)
        End If
        '初期化
        If flgRecord = False Then
            ' Clearing after a miss means the buffer never keeps the last record scanned.
            Call gTokuiStrClear()
            gintTokui = 0
        End If
    End Function
    '*****************
    ' 初期化処理＿得意先
    '*****************
    Public Sub gTokuiStrClear()
        gudtUTokui.strCode = ""
        gudtUTokui.strName = ""
        gudtUTokui.strNa = ""
        gudtUTokui.strJu1 = ""
        gudtUTokui.strJu2 = ""
        gudtUTokui.strZip = ""
        gudtUTokui.strSime = ""
        gudtUTokui.strSyukin = ""
        gudtUTokui.strMailAdress = "" 'ADD 2017/03/08 G010 請求書PDFをメールに添付
        gudtUTokui.dblKin1 = 0
        gudtUTokui.dblKin2 = 0
    End Sub

    ''' <summary>
    ''' Applies the same clearing to gudtUTokuiTmp, which no lookup in this module fills.
    ''' </summary>
    Public Sub gTokuiTmpStrClear()
        gudtUTokuiTmp.strCode = ""
        gudtUTokuiTmp.strName = ""
        gudtUTokuiTmp.strNa = ""
        gudtUTokuiTmp.strJu1 = ""
        gudtUTokuiTmp.strJu2 = ""
        gudtUTokuiTmp.strZip = ""
        gudtUTokuiTmp.strSime = ""
        gudtUTokuiTmp.strSyukin = ""
        gudtUTokuiTmp.strMailAdress = "" 'ADD 2017/03/08 G010 請求書PDFをメールに添付

        gudtUTokuiTmp.dblKin1 = 0
        gudtUTokuiTmp.dblKin2 = 0
    End Sub

    '**--------------------------------------------------**
    '** 機能     : DB(商品マスタ)参照
    '** 返り値   : 
    '** 機能説明 : 
    '** 備考     : 
    '**--------------------------------------------------**
    Public Function gintSyohin(ByVal strCode As String) As Long
        '   商品コード
        '   Long型を戻り値とする

        Dim loopRec         As Long
        Dim flgRecord       As Boolean

        '初期化
        flgRecord = False
        If strCode <> "" Then
            ''ファイルオープン
            FileOpen(15, gDbSyohin, OpenMode.Random, , , Len(gudtSyohin))
            ''読込ループ
            loopRec = 0
            ' Same record count and scan as the customer lookup, run against the product file.
            While loopRec < (LOF(15) / Len(gudtSyohin))
                loopRec = loopRec + 1
                ''初期化
                Call gSyohinStrClear()
                FileGet(15, gudtSyohin, loopRec)
                ''検索
                If strCode = Trim(gudtSyohin.strCode) Then
                    gintSyohin = loopRec
                    flgRecord = True
                    Exit While
                End If
            End While
            ''ファイルクローズ
            FileClose(15)
        End If
        '初期化
        If flgRecord = False Then
            Call gSyohinStrClear()
            gintSyohin = 0
        End If
    End Function
    '*****************
    ' 初期化処理＿商品
    '*****************
    Public Sub gSyohinStrClear()
        gudtSyohin.strCode = ""
        gudtSyohin.strNa = ""
        gudtSyohin.dblUtanka = 0
    End Sub

    '**--------------------------------------------------**
    '** 機能     : DB(納品区分マスタ)参照
    '** 返り値   : 
    '** 機能説明 : 
    '** 備考     : 
    '**--------------------------------------------------**
    Public Function gintNkubun(ByVal strCode As String) As Integer

        Dim intRec         As Integer

        gudtKubun.strCode = ""
        gudtKubun.strNa = ""
        ' Val turns the code into a record number: "03" reads record 3, and "abc" gives 0.
        intRec = Val(strCode)
        ' Only records 1 to 10 are read. Any other code leaves the cleared buffer and returns 0.
        If intRec < 1 Or intRec > 10 Then GoTo gintNkubun_Exit
        ''ファイルオープン
        FileOpen(15, gDbNKubun, OpenMode.Random, , , Len(gudtKubun))
        FileGet(15, gudtKubun, intRec)
        ''ファイルクローズ
        FileClose(15)
        gintNkubun = intRec
gintNkubun_Exit:
        Exit Function
    End Function

End Module
