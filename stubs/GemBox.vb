' Stand-in for GemBox.Spreadsheet, which no registry here serves: only the members the program calls.
Namespace GemBox.Spreadsheet

    Public NotInheritable Class SpreadsheetInfo
        Public Shared Sub SetLicense(ByVal serialKey As String)
        End Sub
    End Class

    Public Class ExcelFile
        Private ReadOnly _worksheets As New List(Of ExcelWorksheet)

        Public ReadOnly Property Worksheets As List(Of ExcelWorksheet)
            Get
                Return _worksheets
            End Get
        End Property

        Public Shared Function Load(ByVal path As String) As ExcelFile
            Return New ExcelFile
        End Function
    End Class

    Public Class ExcelWorksheet
        Private ReadOnly _rows As New List(Of ExcelRow)

        Public ReadOnly Property Rows As List(Of ExcelRow)
            Get
                Return _rows
            End Get
        End Property
    End Class

    Public Class ExcelRow
        Private ReadOnly _cells As New List(Of ExcelCell)

        Public ReadOnly Property Cells As List(Of ExcelCell)
            Get
                Return _cells
            End Get
        End Property
    End Class

    Public Class ExcelCell
        Public Property Value As Object
    End Class
End Namespace
