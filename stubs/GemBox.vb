' Stand-in for GemBox.Spreadsheet, which no registry here serves: only the members the program calls.
' ExcelFile.Load reads the .xlsx through ClosedXML; row and cell indices start at 0 as in GemBox,
' and a cell that holds nothing (or lies past the row's end) gives Nothing. With the free key the
' load stops, as GemBox's free mode does, at more than 150 rows or 5 sheets.
Imports ClosedXML.Excel

Namespace GemBox.Spreadsheet

    Public NotInheritable Class SpreadsheetInfo
        Friend Shared FreeLimited As Boolean

        Public Shared Sub SetLicense(ByVal serialKey As String)
            FreeLimited = (serialKey = "FREE-LIMITED-KEY")
        End Sub
    End Class

    Public Class FreeLimitReachedException
        Inherits Exception

        Public Sub New()
            MyBase.New("Free version is limited to 150 rows and 5 sheets.")
        End Sub
    End Class

    Public Class ExcelFile
        Private ReadOnly _worksheets As New ExcelWorksheetCollection

        Public ReadOnly Property Worksheets As ExcelWorksheetCollection
            Get
                Return _worksheets
            End Get
        End Property

        Public Shared Function Load(ByVal path As String) As ExcelFile
            Dim file As New ExcelFile
            Using book As New XLWorkbook(path)
                For Each sheet As IXLWorksheet In book.Worksheets
                    Dim ws As New ExcelWorksheet
                    Dim lastRow As IXLRow = sheet.LastRowUsed()
                    Dim rowCount As Integer = If(lastRow Is Nothing, 0, lastRow.RowNumber())
                    If SpreadsheetInfo.FreeLimited AndAlso (rowCount > 150 OrElse book.Worksheets.Count > 5) Then
                        Throw New FreeLimitReachedException
                    End If
                    For r As Integer = 1 To rowCount
                        Dim row As New ExcelRow
                        Dim lastCell As IXLCell = sheet.Row(r).LastCellUsed()
                        For c As Integer = 1 To If(lastCell Is Nothing, 0, lastCell.Address.ColumnNumber)
                            row.Cells.Values.Add(ValueOf(sheet.Cell(r, c).Value))
                        Next
                        ws.Rows.Items.Add(row)
                    Next
                    file._worksheets.Items.Add(ws)
                Next
            End Using
            Return file
        End Function

        ' Numbers come as Double, dates as DateTime, text as String, an empty cell as Nothing.
        Private Shared Function ValueOf(ByVal v As XLCellValue) As Object
            Select Case v.Type
                Case XLDataType.Blank : Return Nothing
                Case XLDataType.Boolean : Return v.GetBoolean()
                Case XLDataType.Number : Return v.GetNumber()
                Case XLDataType.DateTime : Return v.GetDateTime()
                Case XLDataType.TimeSpan : Return v.GetTimeSpan()
                Case Else : Return v.ToString()
            End Select
        End Function
    End Class

    Public Class ExcelWorksheetCollection
        Friend ReadOnly Items As New List(Of ExcelWorksheet)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ExcelWorksheet
            Get
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class ExcelWorksheet
        Private ReadOnly _rows As New ExcelRowCollection

        Public ReadOnly Property Rows As ExcelRowCollection
            Get
                Return _rows
            End Get
        End Property
    End Class

    Public Class ExcelRowCollection
        Friend ReadOnly Items As New List(Of ExcelRow)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ExcelRow
            Get
                Return If(index < Items.Count, Items(index), New ExcelRow)
            End Get
        End Property
    End Class

    Public Class ExcelRow
        Private ReadOnly _cells As New ExcelCellCollection

        Public ReadOnly Property Cells As ExcelCellCollection
            Get
                Return _cells
            End Get
        End Property
    End Class

    Public Class ExcelCellCollection
        Friend ReadOnly Values As New List(Of Object)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ExcelCell
            Get
                Return New ExcelCell(If(index < Values.Count, Values(index), Nothing))
            End Get
        End Property
    End Class

    Public Class ExcelCell
        Private ReadOnly _value As Object

        Friend Sub New(ByVal value As Object)
            _value = value
        End Sub

        Public ReadOnly Property Value As Object
            Get
                Return _value
            End Get
        End Property
    End Class
End Namespace
