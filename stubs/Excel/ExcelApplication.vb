' Stand-in for Microsoft Excel, a host program that is not on this machine: CreateObject("Excel.Application")
' makes this class of the program. It is its own single workbook and worksheet, keeps the cells it
' is given and, at SaveAs, writes them to the file, one row a line, tab-separated. Only the
' members that the program calls.
<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication

    Public ReadOnly Property Version As String = "16.0"
    Public ReadOnly Property Cells As New ExcelRange

    Public ReadOnly Property Workbooks As ExcelApplication
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property ActiveWorkbook As ExcelApplication
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Selection As ExcelRange
        Get
            Return Cells
        End Get
    End Property

    Public Function Worksheets(index As Integer) As ExcelApplication
        Return Me
    End Function

    Public Function Columns(address As String) As ExcelRange
        Return Cells
    End Function

    Public Sub Add()
    End Sub

    Public Sub SaveAs(fileName As String)
        Using w As New IO.StreamWriter(fileName)
            For Each r In Cells.Rows.Values
                w.WriteLine(String.Join(vbTab, r.Values))
            Next
        End Using
    End Sub

    Public Sub Quit()
    End Sub
End Class

Public Class ExcelRange

    Public ReadOnly Rows As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))
    Public Property NumberFormatLocal As String
    Public ReadOnly Property Font As New ExcelFont

    Default Public Property Item(row As Integer, column As Integer) As Object
        Get
            Return Rows(row)(column)
        End Get
        Set(value As Object)
            If Not Rows.ContainsKey(row) Then Rows(row) = New SortedDictionary(Of Integer, Object)
            Rows(row)(column) = value
        End Set
    End Property

    Public ReadOnly Property EntireColumn As ExcelRange
        Get
            Return Me
        End Get
    End Property

    Public Sub [Select]()
    End Sub

    Public Sub AutoFit()
    End Sub
End Class

Public Class ExcelFont
    Public Property Name As String
    Public Property Size As Double
End Class
