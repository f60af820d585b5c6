' Stand-in for Microsoft Excel (a host program that cannot run here). CreateObject("Excel.Application")
' finds Application by its ProgId. Workbooks are read and written for real through ClosedXML. Two parts
' stand in for devices: PrintOut writes the printed sheet into a new numbered workbook beside the
' workbook (<book>_PrintOut<n>.xlsx), and ExportAsFixedFormat writes, in place of a PDF, a text file
' with one line for each used cell. Visible shows a plain window that lists the active sheet's cells.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
        xlCalculationSemiautomatic = 2
    End Enum

    Public Enum XlFixedFormatType
        xlTypePDF = 0
        xlTypeXPS = 1
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        ''' <summary>
        ''' These four settings are only stored in this stub; unlike Excel, setting them changes
        ''' nothing.
        ''' </summary>
        Public Property EnableEvents As Boolean = True
        Public Property Calculation As XlCalculation = XlCalculation.xlCalculationAutomatic
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property Selection As Object
        Public ReadOnly Property Workbooks As Workbooks
        Public ReadOnly Property ActiveWindow As Window
        Friend ActiveSheet As Worksheet

        Public Sub New()
            Workbooks = New Workbooks(Me)
            ActiveWindow = New Window(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return ActiveWindow.Form IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If value Then ActiveWindow.Show() Else ActiveWindow.Close()
            End Set
        End Property

        Public Sub Quit()
            ActiveWindow.Close()
            For Each book As Workbook In Workbooks.Books.ToArray()
                book.Close()
            Next
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly mApp As Application
        Friend ReadOnly Books As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            mApp = app
        End Sub

        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook(mApp, Filename)
            Books.Add(book)
            ' Always activates the first sheet; Excel activates the sheet that was active when the
            ' workbook was saved.
            mApp.ActiveSheet = book.Worksheets(1)
            Return book
        End Function
    End Class

    Public Class Window
        Private ReadOnly mApp As Application
        Private mCaption As String = ""
        Friend Form As Form

        Friend Sub New(ByVal app As Application)
            mApp = app
        End Sub

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
                If Form IsNot Nothing Then Form.Text = value
            End Set
        End Property

        ' Lists the active sheet's used cells, one line each.
        Friend Sub Show()
            If Form Is Nothing Then
                Form = New Form With {.Width = 640, .Height = 480}
                Form.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill})
                If mCaption = "" AndAlso mApp.ActiveSheet IsNot Nothing Then mCaption = IO.Path.GetFileName(mApp.ActiveSheet.Book.Path)
            End If
            Form.Text = mCaption
            If mApp.ActiveSheet IsNot Nothing Then Form.Controls(0).Text = String.Join(vbCrLf, mApp.ActiveSheet.CellLines())
            Form.Show()
        End Sub

        Friend Sub Close()
            If Form IsNot Nothing Then Form.Close()
            Form = Nothing
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Path As String
        Friend Book As XLWorkbook

        Friend Sub New(ByVal app As Application, ByVal strPath As String)
            Me.App = app
            Path = IO.Path.GetFullPath(strPath)
            Book = New XLWorkbook(Path)
        End Sub

        Public ReadOnly Property Worksheets(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return New Worksheet(Me, Book.Worksheet(CStr(Index)))
                Return New Worksheet(Me, Book.Worksheet(CInt(Index)))
            End Get
        End Property

        Public Sub Save()
            Book.Save()
        End Sub

        ''' <summary>
        ''' With SaveChanges omitted, this stub discards changes silently, whereas Excel asks
        ''' whether to save when alerts are on.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If Book Is Nothing Then Exit Sub
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            Book.Dispose()
            Book = Nothing
            App.Workbooks.Books.Remove(Me)
        End Sub

        ' In place of a PDF renderer: every used cell of every sheet as a line of text.
        Public Sub ExportAsFixedFormat(ByVal Type As XlFixedFormatType, Optional ByVal Filename As Object = Nothing)
            Dim lines As New List(Of String)
            For Each ws As IXLWorksheet In Book.Worksheets
                lines.AddRange(New Worksheet(Me, ws).CellLines())
            Next
            IO.File.WriteAllLines(CStr(Filename), lines)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal book As Workbook, ByVal sheet As IXLWorksheet)
            Me.Book = book
            Me.Sheet = sheet
        End Sub

        ' "A1", "A4:H9", or whole rows as "5:9".
        Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
            Get
                Dim strAddress As String = CStr(Cell1)
                If Text.RegularExpressions.Regex.IsMatch(strAddress, "^\d+:\d+$") Then Return Rows(strAddress)
                Return New Range(Me, Sheet.Range(strAddress), False)
            End Get
        End Property

        Public ReadOnly Property Rows(ByVal RowIndex As Object) As Range
            Get
                Dim strRows() As String = CStr(RowIndex).Split(":"c)
                Return New Range(Me, Sheet.Range(CInt(strRows(0)), 1, CInt(strRows(strRows.Length - 1)), XLHelper.MaxColumnNumber), True)
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                Return New Range(Me, Sheet.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange(), False)
            End Get
        End Property

        Public Sub [Select](Optional ByVal Replace As Object = Nothing)
            Book.App.ActiveSheet = Me
        End Sub

        ''' <summary>
        ''' With neither Before nor After, Excel copies the sheet into a new workbook; this stub
        ''' inserts the copy into the same workbook at the sheet's own position.
        ''' </summary>
        Public Sub Copy(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing)
            Dim intPos As Integer = Sheet.Position
            If After IsNot Nothing Then intPos = CType(After, Worksheet).Sheet.Position + 1
            If Before IsNot Nothing Then intPos = CType(Before, Worksheet).Sheet.Position
            Dim intNo As Integer = 2
            Do While Book.Book.Worksheets.Contains(Sheet.Name & " (" & intNo & ")")
                intNo += 1
            Loop
            Sheet.CopyTo(Book.Book, Sheet.Name & " (" & intNo & ")", intPos)
        End Sub

        ' In place of a printer: the sheet as printed goes into <book>_PrintOut<n>.xlsx beside the workbook.
        Public Sub PrintOut(Optional ByVal From As Object = Nothing, Optional ByVal [To] As Object = Nothing,
                            Optional ByVal Copies As Object = Nothing, Optional ByVal Preview As Object = Nothing,
                            Optional ByVal ActivePrinter As Object = Nothing, Optional ByVal PrintToFile As Object = Nothing,
                            Optional ByVal Collate As Object = Nothing)
            Dim strBase As String = IO.Path.Combine(IO.Path.GetDirectoryName(Book.Path), IO.Path.GetFileNameWithoutExtension(Book.Path) & "_PrintOut")
            Dim intNo As Integer = 1
            Do While IO.File.Exists(strBase & intNo & ".xlsx")
                intNo += 1
            Loop
            Using printed As New XLWorkbook
                Sheet.CopyTo(printed, Sheet.Name)
                printed.SaveAs(strBase & intNo & ".xlsx")
            End Using
        End Sub

        Friend Function CellLines() As List(Of String)
            Dim lines As New List(Of String)
            For Each cell As IXLCell In Sheet.CellsUsed(XLCellsUsedOptions.Contents)
                lines.Add(Sheet.Name & "!" & cell.Address.ToStringRelative() & vbTab & cell.Value.ToString())
            Next
            Return lines
        End Function
    End Class

    Public Class Range
        Private ReadOnly mSheet As Worksheet
        Private ReadOnly mRange As IXLRange
        Private ReadOnly mblnRows As Boolean

        Friend Sub New(ByVal sheet As Worksheet, ByVal range As IXLRange, ByVal blnRows As Boolean)
            mSheet = sheet
            mRange = range
            mblnRows = blnRows
        End Sub

        ' Stored as Excel stores typed text: a leading apostrophe keeps text, a leading "=" is a
        ' formula, text that reads as a number is a number, and "" clears the cell.
        Public Property Value As Object
            Get
                ' For a range of several cells, Excel returns an array of values; this stub
                ' returns only the first cell's value.
                Dim cellValue As XLCellValue = mRange.FirstCell().Value
                If cellValue.IsBlank Then Return Nothing
                If cellValue.IsNumber Then Return cellValue.GetNumber()
                Return cellValue.ToString()
            End Get
            Set(ByVal value As Object)
                For Each cell As IXLCell In mRange.Cells()
                    Dim dblValue As Double
                    Dim strValue As String = If(value Is Nothing, "", value.ToString())
                    If Not TypeOf value Is String AndAlso value IsNot Nothing AndAlso IsNumeric(value) Then
                        cell.Value = CDbl(value)
                    ElseIf strValue = "" Then
                        cell.Clear(XLClearOptions.Contents)
                    ElseIf strValue.StartsWith("'") Then
                        cell.Value = strValue.Substring(1)
                    ElseIf strValue.StartsWith("=") Then
                        cell.FormulaA1 = strValue.Substring(1)
                    ElseIf Double.TryParse(strValue, NumberStyles.Number, CultureInfo.CurrentCulture, dblValue) Then
                        cell.Value = dblValue
                    Else
                        cell.Value = strValue
                    End If
                Next
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return mRange.Style.NumberFormat.Format
            End Get
            Set(ByVal value As Object)
                mRange.Style.NumberFormat.Format = CStr(value)
            End Set
        End Property

        Public ReadOnly Property Borders(ByVal Index As Object) As Border
            Get
                Return New Border(mRange, CInt(Index))
            End Get
        End Property

        Public Sub [Select]()
            mSheet.Book.App.ActiveSheet = mSheet
            mSheet.Book.App.Selection = Me
        End Sub

        ''' <summary>
        ''' Shift is ignored, and cells always move up; Excel, when Shift is omitted, chooses the
        ''' direction from the range's shape.
        ''' </summary>
        Public Sub Delete(Optional ByVal Shift As Object = Nothing)
            If mblnRows Then
                mSheet.Sheet.Rows(mRange.FirstRow().RowNumber(), mRange.LastRow().RowNumber()).Delete()
            Else
                mRange.Delete(XLShiftDeletedCells.ShiftCellsUp)
            End If
        End Sub
    End Class

    ' Index: 7 left, 8 top, 9 bottom, 10 right edge, 11 inside vertical, 12 inside horizontal.
    ' Weight: 1 hairline, 2 thin, -4138 medium, 4 thick.
    Public Class Border
        Private ReadOnly mRange As IXLRange
        Private ReadOnly mintIndex As Integer

        Friend Sub New(ByVal range As IXLRange, ByVal intIndex As Integer)
            mRange = range
            mintIndex = intIndex
        End Sub

        Public WriteOnly Property Weight As Object
            Set(ByVal value As Object)
                Dim style As XLBorderStyleValues = XLBorderStyleValues.Thin
                Select Case CInt(value)
                    Case 1 : style = XLBorderStyleValues.Hair
                    Case -4138 : style = XLBorderStyleValues.Medium
                    Case 4 : style = XLBorderStyleValues.Thick
                End Select
                ' Indexes outside 7 to 12, such as Excel's diagonals 5 and 6, do nothing in this
                ' stub.
                Select Case mintIndex
                    Case 7 : mRange.FirstColumn().Style.Border.LeftBorder = style
                    Case 8 : mRange.FirstRow().Style.Border.TopBorder = style
                    Case 9 : mRange.LastRow().Style.Border.BottomBorder = style
                    Case 10 : mRange.LastColumn().Style.Border.RightBorder = style
                    Case 11
                        For Each col As IXLRangeColumn In mRange.Columns()
                            If col.ColumnNumber() < mRange.LastColumn().ColumnNumber() Then col.Style.Border.RightBorder = style
                        Next
                    Case 12
                        For Each row As IXLRangeRow In mRange.Rows()
                            If row.RowNumber() < mRange.LastRow().RowNumber() Then row.Style.Border.BottomBorder = style
                        Next
                End Select
            End Set
        End Property
    End Class

End Namespace
