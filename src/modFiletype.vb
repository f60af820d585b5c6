''' <summary>
''' Declares the fixed-width record layouts the program reads and writes. Each layout has one global
''' working instance, and customers and products also have a Tmp copy; code passes records through
''' these instances, for example gudtSettei.srtNengou, which the date routines in modCommon read.
''' VBFixedString gives a string field a fixed width for Visual Basic file I/O such as FileGet and
''' FilePut, where values are padded or cut to that width. The declared widths and field order
''' therefore define each record's layout, and changing either changes the record size. gutpTemp and
''' the gdblTmp array mirror each other: gStrucDim and gDimStruc copy between them, so the 21
''' numbered values can be handled by index.
''' </summary>
Module modFiletype
    ' *********************************************************************
    ' ***   ファイル名  : modFiletype
    ' ***   機能      : フィールド定義文
    '                   (構造体定義文)
    ' ***   備考      : 全モジュールで共有する構造体定義文
    ' *********************************************************************
    '(得意先コード)
    '******************************************************************
    '*    ファイル名   :  gutpUTokui
    '*    備考         :  得意先ファイル
    '* Ver3.4機能追加
    '*    画面:得意先マスタ
    '*                   strMailAdress As String * 40        メールアドレス
    '******************************************************************
    Structure gutpUTokui
        ''' <summary>
        ''' Customer keys are 8-character strings here, while gutpUriDen and gutpDenkei hold
        ''' customer keys as Integers, so matching them needs a conversion.
        ''' </summary>
        <VBFixedString(8)> Dim strCode As String     '---得意先コード--
        <VBFixedString(40)> Dim strName As String     '---得意先名------
        <VBFixedString(20)> Dim strNa As String     '---得意先名------
        <VBFixedString(10)> Dim strKaNa As String     '---カナ名--------
        <VBFixedString(30)> Dim strJu1 As String     '---住所１--------
        <VBFixedString(30)> Dim strJu2 As String     '---住所２--------
        <VBFixedString(10)> Dim strZip As String     '---郵便番号------
        ''' <summary>
        ''' strTmp1 is an unnamed 94-character block inside the record; it fixes the position of
        ''' every field after it, so its width cannot change without moving them.
        ''' </summary>
        <VBFixedString(94)> Dim strTmp1 As String
        Dim intSeikyu As Integer                        '---請求日付------
        Dim dblKin1 As Double                         '---売上を(-)サイン-
        Dim dblKin2 As Double                         '---消費税を(-)-----
        <VBFixedString(2)> Dim strSime As String     '---締日----------
        <VBFixedString(3)> Dim strSyukin As String     '---集金日--------
        Dim intTax As Integer                           '---消費税区分----
        <VBFixedString(40)> Dim strMailAdress As String     '---メールアドレス------
        <VBFixedString(18)> Dim strYobi As String     '---予備----------
    End Structure
    ''' <summary>
    ''' Two separate instances of one layout; because this is a Structure, assigning one to the
    ''' other copies the field values.
    ''' </summary>
    Public gudtUTokui As gutpUTokui
    Public gudtUTokuiTmp As gutpUTokui
    '(請求商品マスタ)
    '******************************************************************
    '*    ファイル名   :  gutpSyohin
    '******************************************************************
    Structure gutpSyohin
        ''' <summary>
        ''' Product codes are also 8-character strings, while gutpUriDen.intSyo holds a product code
        ''' as an Integer.
        ''' </summary>
        <VBFixedString(8)> Dim strCode As String     '---商品コード----
        <VBFixedString(30)> Dim strNa As String     '---商品名--------
        Dim dblUtanka As Double                       '---売上単価------
        Dim dblStanka As Double                       '---仕入単価------
        Dim dblTanasu As Double                       '---単位数--------
        Dim dblZaikosu As Double                      '---在庫数--------
        <VBFixedString(8)> Dim strYobi As String     '---予備----------
    End Structure
    Public gudtSyohin As gutpSyohin
    Public gudtSyohinTmp As gutpSyohin
    '(区分マスタ)
    '******************************************************************
    '*    ファイル名   :  gutpKubun
    '******************************************************************
    Structure gutpKubun
        <VBFixedString(8)> Dim strCode As String     '---コード--------
        <VBFixedString(20)> Dim strNa As String     '---区分名--------
    End Structure
    Public gudtKubun As gutpKubun
    '(設定)
    '******************************************************************
    '*    ファイル名   :  gutpSettei
    '******************************************************************
    Structure gutpSettei
        <VBFixedString(30)> Dim strNamae As String     '---決算期明--
        Dim sngTax As Single                '---消費税率------
        Dim srtHasu As Short               '---端数処理------
        <VBFixedString(8)> Dim strUKhi1 As String     '---開始日付１----
        <VBFixedString(8)> Dim strUKhi2 As String     '---開始日付２----
        ''' <summary>
        ''' srtNengou selects how the four date routines in modCommon treat years. A value of 0
        ''' means a two-digit year is 2000 + yy; any other value is the four-digit year that year 1
        ''' maps to.
        ''' </summary>
        Dim srtNengou As Short             '---年号表示----- 
        <VBFixedString(30)> Dim strNa As String     '---会社名--------
        <VBFixedString(50)> Dim strJu1 As String     '---住所１--------
        <VBFixedString(50)> Dim strJu2 As String     '---住所２--------
        <VBFixedString(50)> Dim strTel As String     '---電話番号------
        <VBFixedString(10)> Dim strZip As String     '---郵便番号------
        <VBFixedString(100)> Dim strGinko As String   '---指定銀行------
        <VBFixedString(20)> Dim strInboisu As String  '--印鑑指定------- Ver3.1機能追加
        <VBFixedString(80)> Dim strBiko As String     '---備考----------
    End Structure
    ''' <summary>
    ''' Every date conversion in modCommon reads srtNengou from this instance at call time; until
    ''' the field is set it is 0, which selects 2000 + yy years.
    ''' </summary>
    Public gudtSettei As gutpSettei
    '(売掛伝票ファイル)
    '******************************************************************
    '*    ファイル名   :  gutpUriDen
    '*    機能         :  売掛伝票ファイル
    '******************************************************************
    Structure gutpUriDen
        ''' <summary>
        ''' Dates in these sales lines are Integers, unlike the 8-character strUKhi1 and strUKhi2 in
        ''' the settings record.
        ''' </summary>
        Dim intHi1 As Integer                           '---日付１--------
        Dim intHi2 As Integer                           '---日付２--------
        Dim intHi3 As Integer                           '---日付３--------
        Dim intTokui As Integer                         '---得意先コード--
        Dim intSeikyu As Integer                        '---請求先コード--
        Dim intTantou As Integer                        '---担当者コード--
        Dim intSyo As Integer                           '---商品コード----
        <VBFixedString(60)> Dim strTeki As String     '---摘要----------
        <VBFixedString(4)> Dim strTani As String     '---単位----------
        Dim sngSuryo As Single                '---数量----------
        Dim dblUtanka As Double                       '---売上単価------
        Dim sngZei As Single                  '---消費税率------
        Dim srtBunrui As Short                 '---分類コード----
        Dim srtKubun As Short                  '--入金区分--------- Ver3.2機能追加
        Dim intDenRec As Integer                        '---伝票行番号----
        Dim srtGyoNo As Short                  '---行番号--------
        <VBFixedString(10)> Dim strYobi As String     '---予備----------
    End Structure
    Public gudtUriDen As gutpUriDen
    '(伝票番号対応)
    '******************************************************************
    '*    ファイル名   :     gutpDenkei
    '******************************************************************
    Structure gutpDenkei
        ''' <summary>
        ''' Holds per-delivery totals keyed by an Integer customer code; it carries amounts and a
        ''' description only, with no date or line fields.
        ''' </summary>
        Dim intTokui As Integer                         '---得意先のキーコード------
        Dim dblTotal As Double                        '---その納品の金額----------
        Dim dblZei As Double                         '---消費税額----------------
        <VBFixedString(50)> Dim strTeki As String   '---摘要------------------
        <VBFixedString(10)> Dim strYobi As String   '---予備------------------
    End Structure
    Public gudtDenkei As gutpDenkei
    ''' <summary>
    ''' Equals the last dblTmp suffix and the highest gdblTmp index the copy routines touch, so
    ''' gdblTmp needs at least this upper bound. It is a variable, and changing it resizes nothing
    ''' here.
    ''' </summary>
    Public gcintStrucTempIndex As Integer = 20
    ''' <summary>
    ''' Twenty-one Double fields numbered 0 to 20. The copy routines below address each field by
    ''' name, so adding a field means editing both routines.
    ''' </summary>
    Structure gutpTemp
        Dim dblTmp0 As Double             '---テンポラリ0-------
        Dim dblTmp1 As Double             '---テンポラリ1-------
        Dim dblTmp2 As Double             '---テンポラリ2-------
        Dim dblTmp3 As Double             '---テンポラリ3-------
        Dim dblTmp4 As Double             '---テンポラリ4-------
        Dim dblTmp5 As Double             '---テンポラリ5-------
        Dim dblTmp6 As Double             '---テンポラリ6-------
        Dim dblTmp7 As Double             '---テンポラリ7-------
        Dim dblTmp8 As Double             '---テンポラリ8-------
        Dim dblTmp9 As Double             '---テンポラリ9-------
        Dim dblTmp10 As Double             '---テンポラリ10-------
        Dim dblTmp11 As Double             '---テンポラリ11-------
        Dim dblTmp12 As Double             '---テンポラリ12-------
        Dim dblTmp13 As Double             '---テンポラリ13-------
        Dim dblTmp14 As Double             '---テンポラリ14-------
        Dim dblTmp15 As Double             '---テンポラリ15-------
        Dim dblTmp16 As Double             '---テンポラリ16-------
        Dim dblTmp17 As Double             '---テンポラリ17-------
        Dim dblTmp18 As Double             '---テンポラリ18-------
        Dim dblTmp19 As Double             '---テンポラリ19-------
        Dim dblTmp20 As Double             '---テンポラリ20-------
    End Structure
    Public gudtTemp As gutpTemp
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until it is given a size; gStrucDim and gDimStruc
    ''' fail unless it reaches index 20 first.
    ''' </summary>
    Public gdblTmp() As Double
    ''' <summary>
    ''' Copies gudtTemp into gdblTmp, field dblTmpN to index N, so the values can be processed in a
    ''' loop.
    ''' </summary>
    Public Sub gStrucDim()
        gdblTmp(0) = gudtTemp.dblTmp0
        gdblTmp(1) = gudtTemp.dblTmp1
        gdblTmp(2) = gudtTemp.dblTmp2
        gdblTmp(3) = gudtTemp.dblTmp3
        gdblTmp(4) = gudtTemp.dblTmp4
        gdblTmp(5) = gudtTemp.dblTmp5
        gdblTmp(6) = gudtTemp.dblTmp6
        gdblTmp(7) = gudtTemp.dblTmp7
        gdblTmp(8) = gudtTemp.dblTmp8
        gdblTmp(9) = gudtTemp.dblTmp9
        gdblTmp(10) = gudtTemp.dblTmp10
        gdblTmp(11) = gudtTemp.dblTmp11
        gdblTmp(12) = gudtTemp.dblTmp12
        gdblTmp(13) = gudtTemp.dblTmp13
        gdblTmp(14) = gudtTemp.dblTmp14
        gdblTmp(15) = gudtTemp.dblTmp15
        gdblTmp(16) = gudtTemp.dblTmp16
        gdblTmp(17) = gudtTemp.dblTmp17
        gdblTmp(18) = gudtTemp.dblTmp18
        gdblTmp(19) = gudtTemp.dblTmp19
        gdblTmp(20) = gudtTemp.dblTmp20
    End Sub
    ''' <summary>
    ''' The reverse of gStrucDim: writes gdblTmp(0 to 20) back into gudtTemp, so changes made
    ''' through the array reach the structure only after this call.
    ''' </summary>
    Public Sub gDimStruc()
        gudtTemp.dblTmp0 = gdblTmp(0)
        gudtTemp.dblTmp1 = gdblTmp(1)
        gudtTemp.dblTmp2 = gdblTmp(2)
        gudtTemp.dblTmp3 = gdblTmp(3)
        gudtTemp.dblTmp4 = gdblTmp(4)
        gudtTemp.dblTmp5 = gdblTmp(5)
        gudtTemp.dblTmp6 = gdblTmp(6)
        gudtTemp.dblTmp7 = gdblTmp(7)
        gudtTemp.dblTmp8 = gdblTmp(8)
        gudtTemp.dblTmp9 = gdblTmp(9)
        gudtTemp.dblTmp10 = gdblTmp(10)
        gudtTemp.dblTmp11 = gdblTmp(11)
        gudtTemp.dblTmp12 = gdblTmp(12)
        gudtTemp.dblTmp13 = gdblTmp(13)
        gudtTemp.dblTmp14 = gdblTmp(14)
        gudtTemp.dblTmp15 = gdblTmp(15)
        gudtTemp.dblTmp16 = gdblTmp(16)
        gudtTemp.dblTmp17 = gdblTmp(17)
        gudtTemp.dblTmp18 = gdblTmp(18)
        gudtTemp.dblTmp19 = gdblTmp(19)
        gudtTemp.dblTmp20 = gdblTmp(20)
    End Sub
End Module
