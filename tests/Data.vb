' Test helpers: writes and reads the program's record files with the structures of modFiletype.
Module Data
    ''' <summary>
    ''' The record gets strName in both strName and strNa, and dblKin1 defaults to 0. Every other
    ''' field, dblKin2 included, keeps its default, so callers set those afterwards on the returned
    ''' value.
    ''' </summary>
    Public Function Customer(ByVal strCode As String, ByVal strName As String, Optional ByVal dblKin1 As Double = 0) As gutpUTokui
        Dim udt As New gutpUTokui
        udt.strCode = strCode
        udt.strName = strName
        udt.strNa = strName
        udt.dblKin1 = dblKin1
        Return udt
    End Function

    ' A sale line (intSyo > 0) or a payment of kind -intSyo (amount in dblUtanka) for customer record intTokui.
    Public Function Line(ByVal intHi As Integer, ByVal intTokui As Integer, ByVal intSyo As Integer, ByVal strTeki As String,
                         ByVal sngSuryo As Single, ByVal dblTanka As Double, Optional ByVal intDen As Integer = 0, Optional ByVal srtGyo As Short = 0) As gutpUriDen
        Dim udt As New gutpUriDen
        ' The one date goes into intHi1, intHi2 and intHi3, and intTokui also goes into intSeikyu,
        ' so each line is billed to its own customer.
        udt.intHi1 = intHi : udt.intHi2 = intHi : udt.intHi3 = intHi
        udt.intTokui = intTokui
        udt.intSeikyu = intTokui
        udt.intSyo = intSyo
        udt.strTeki = strTeki
        udt.sngSuryo = sngSuryo
        udt.dblUtanka = dblTanka
        udt.intDenRec = intDen
        udt.srtGyoNo = srtGyo
        ' Only payments set srtKubun: Line(..., -2, ...) gives kind 2, while a sale leaves
        ' srtKubun at its default.
        If intSyo < 0 Then udt.srtKubun = -intSyo
        Return udt
    End Function

    Public Sub SaveProduct(ByVal strCode As String, ByVal strName As String, ByVal dblTanka As Double)
        Dim udt As New gutpSyohin
        udt.strCode = strCode : udt.strNa = strName : udt.dblUtanka = dblTanka
        ' Appends: the record number is the count of whole records already there plus one. An
        ' empty file takes record 1, and with 78-byte records a 156-byte file takes record 3.
        ' Every helper here uses file number 90, so each one closes it before returning.
        FileOpen(90, Folder & "Syohin.dat", OpenMode.Random, , , Len(udt))
        FilePut(90, udt, LOF(90) \ Len(udt) + 1)
        FileClose(90)
    End Sub

    Public Sub SaveKind(ByVal intKind As Integer, ByVal strName As String)
        Dim udt As New gutpKubun
        udt.strCode = CStr(intKind) : udt.strNa = strName
        FileOpen(90, Folder & "NKubun.dat", OpenMode.Random, , , Len(udt))
        ' The kind number is the record number, so kind 5 always lands at record 5 whatever order
        ' the kinds are saved in.
        FilePut(90, udt, intKind)
        FileClose(90)
    End Sub

    Public Sub SaveTokui(ByVal ParamArray recs() As gutpUTokui)
        ' Writes records 1 to n in argument order. At least one record is needed for Len(recs(0)),
        ' and records already past n stay in the file because Random mode does not truncate it.
        FileOpen(90, Folder & "UTokui.dat", OpenMode.Random, , , Len(recs(0)))
        For i As Integer = 0 To recs.Length - 1
            FilePut(90, recs(i), i + 1)
        Next
        FileClose(90)
    End Sub

    Public Sub SaveUriDen(ByVal strExt As String, ByVal ParamArray recs() As gutpUriDen)
        ' strExt picks the file, such as DAT, NEN or a year file like 024; the records are written
        ' as in SaveTokui.
        FileOpen(90, Folder & "UriDen." & strExt, OpenMode.Random, , , Len(recs(0)))
        For i As Integer = 0 To recs.Length - 1
            FilePut(90, recs(i), i + 1)
        Next
        FileClose(90)
    End Sub

    Public Sub SaveKei(ByVal ParamArray recs() As gutpDenkei)
        FileOpen(90, Folder & "UriDen.KEI", OpenMode.Random, , , Len(recs(0)))
        For i As Integer = 0 To recs.Length - 1
            FilePut(90, recs(i), i + 1)
        Next
        FileClose(90)
    End Sub

    Public Function ReadTokui() As List(Of gutpUTokui)
        Dim list As New List(Of gutpUTokui)
        Dim udt As New gutpUTokui
        FileOpen(90, Folder & "UTokui.dat", OpenMode.Random, , , Len(udt))
        ' The count uses integer division, so a trailing partial record is not read, and a file
        ' that does not exist yet gives an empty list.
        For i As Integer = 1 To LOF(90) \ Len(udt)
            FileGet(90, udt, i)
            list.Add(udt)
        Next
        FileClose(90)
        Return list
    End Function

    Public Function ReadUriDen(Optional ByVal strExt As String = "DAT") As List(Of gutpUriDen)
        Dim list As New List(Of gutpUriDen)
        Dim udt As New gutpUriDen
        FileOpen(90, Folder & "UriDen." & strExt, OpenMode.Random, , , Len(udt))
        For i As Integer = 1 To LOF(90) \ Len(udt)
            FileGet(90, udt, i)
            list.Add(udt)
        Next
        FileClose(90)
        Return list
    End Function

    Public Function ReadKei(ByVal intRec As Integer) As gutpDenkei
        Dim udt As New gutpDenkei
        FileOpen(90, Folder & "UriDen.KEI", OpenMode.Random, , , Len(udt))
        ' Reads only the one record intRec; ReadSettei below likewise reads only record 1.
        FileGet(90, udt, intRec)
        FileClose(90)
        Return udt
    End Function

    Public Function ReadSettei() As gutpSettei
        Dim udt As New gutpSettei
        FileOpen(90, Folder & "Settei.dat", OpenMode.Random, , , Len(udt))
        FileGet(90, udt, 1)
        FileClose(90)
        Return udt
    End Function

    ' The cells of a workbook's sheet as "A1=value" for each used cell.
    Public Function Cells(ByVal strBook As String, Optional ByVal intSheet As Integer = 1) As Dictionary(Of String, String)
        Dim dic As New Dictionary(Of String, String)
        Using book As New ClosedXML.Excel.XLWorkbook(Folder & strBook)
            For Each cell As ClosedXML.Excel.IXLCell In book.Worksheet(intSheet).CellsUsed(ClosedXML.Excel.XLCellsUsedOptions.Contents)
                ' Keys are relative addresses such as B5 and values are their text, so numbers
                ' compare as strings like 1234.5. Cells without contents get no key, which is why
                ' callers check ContainsKey.
                dic(cell.Address.ToStringRelative()) = cell.Value.ToString()
            Next
        End Using
        Return dic
    End Function
End Module
