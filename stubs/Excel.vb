' Stand-in for Excel's interop assembly (Microsoft.Office.Interop.Excel): Excel is a host program
' that this machine lacks. Only the members the program calls, with no COM: the sheet keeps the
' cells the program writes, and SaveAs writes them through ClosedXML to a real .xlsx (values, the
' sheet's font, right-to-left, thin borders round the used range, fitted columns).
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Enum Constants
        xlAutomatic = -4105
    End Enum

    Public Enum XlFileFormat
        xlWorkbookDefault = 51
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Class Application
        Private ReadOnly _workbooks As New Workbooks(Me)
        Private ReadOnly _languageSettings As New Global.Microsoft.Office.Core.LanguageSettings

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        Public Property ActiveWorkbook As Workbook

        Public Property DisplayAlerts As Boolean = True

        Public ReadOnly Property LanguageSettings As Global.Microsoft.Office.Core.LanguageSettings
            Get
                Return _languageSettings
            End Get
        End Property

        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application
        Private ReadOnly _books As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim book As New Workbook
            _books.Add(book)
            _app.ActiveWorkbook = book
            Return book
        End Function

        Public Sub Close()
            _books.Clear()
            _app.ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class _Workbook
        Private ReadOnly _sheet As New Worksheet

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return _sheet
            End Get
        End Property

        Public Sub SaveAs(Optional ByVal Filename As Object = Nothing, Optional ByVal FileFormat As Object = Nothing,
                          Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing,
                          Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing,
                          Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange,
                          Optional ByVal ConflictResolution As Object = Nothing, Optional ByVal AddToMru As Object = Nothing,
                          Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            Using book As New XLWorkbook
                Dim ws As IXLWorksheet = book.Worksheets.Add("Sheet1")
                ws.RightToLeft = _sheet.DisplayRightToLeft
                If _sheet.Cells.Font.Name IsNot Nothing Then ws.Style.Font.FontName = _sheet.Cells.Font.Name
                If _sheet.Cells.Font.Size IsNot Nothing Then ws.Style.Font.FontSize = CDbl(_sheet.Cells.Font.Size)
                For Each cell As KeyValuePair(Of Long, Object) In _sheet.Values
                    If cell.Value IsNot Nothing AndAlso Not IsDBNull(cell.Value) Then
                        ws.Cell(CInt(cell.Key \ 100000), CInt(cell.Key Mod 100000)).Value = XLCellValue.FromObject(cell.Value, Globalization.CultureInfo.CurrentCulture)
                    End If
                Next
                Dim used As IXLRange = ws.RangeUsed()
                If used IsNot Nothing AndAlso _sheet.UsedRange.Borders.LineStyle IsNot Nothing Then
                    used.Style.Border.OutsideBorder = XLBorderStyleValues.Thin
                    used.Style.Border.InsideBorder = XLBorderStyleValues.Thin
                End If
                If _sheet.Cells.AutoFitted Then ws.Columns().AdjustToContents()
                book.SaveAs(CStr(Filename))
            End Using
        End Sub
    End Class

    Public Class Workbook
        Inherits _Workbook
    End Class

    Public Class _Worksheet
        Friend ReadOnly Values As New Dictionary(Of Long, Object)
        Private ReadOnly _cells As Range

        Public Sub New()
            _cells = New Range(Me)
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                Return _cells
            End Get
        End Property

        Public Property DisplayRightToLeft As Boolean
    End Class

    Public Class Worksheet
        Inherits _Worksheet
    End Class

    Public Class Range
        Private ReadOnly _sheet As _Worksheet
        Private ReadOnly _row As Integer
        Private ReadOnly _column As Integer
        Private ReadOnly _font As New Font
        Private ReadOnly _borders As New Borders

        Friend Sub New(ByVal sheet As _Worksheet, Optional ByVal row As Integer = 0, Optional ByVal column As Integer = 0)
            _sheet = sheet
            _row = row
            _column = column
        End Sub

        Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return New Range(_sheet, CInt(RowIndex), CInt(ColumnIndex))
            End Get
        End Property

        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                _sheet.Values.TryGetValue(CLng(_row) * 100000 + _column, v)
                Return v
            End Get
            Set(ByVal v As Object)
                _sheet.Values(CLng(_row) * 100000 + _column) = v
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return _font
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return _borders
            End Get
        End Property

        Friend AutoFitted As Boolean

        Public Sub AutoFit()
            AutoFitted = True
        End Sub
    End Class

    Public Class Font
        Public Property Name As Object
        Public Property Size As Object
    End Class

    Public Class Borders
        Public Property LineStyle As Object
        Public Property Weight As Object
        Public Property ColorIndex As Object
    End Class
End Namespace
