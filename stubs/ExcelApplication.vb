' Stand-in for Excel, a host program that is not to be had: the class that
' CreateObject("Excel.Application") makes off Windows (compiled into the program only there), with
' only the members that OpenExcelDelay uses. Workbooks.Open really reads the CSV file it is given
' and says on standard output which file it opened and how many rows it holds.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("Excel.Application")>
Public Class ExcelApplication
    Public Property Visible As Boolean
    Public ReadOnly Property Workbooks As New ExcelWorkbooks
End Class

Public Class ExcelWorkbooks
    Public Function Open(ByVal path As String) As ExcelWorkbook
        Dim rows() As String = File.ReadAllLines(path, Encoding.GetEncoding("shift_jis"))
        Console.WriteLine("Excel opened {0}: {1} rows", path, rows.Length)
        Return New ExcelWorkbook With {.Worksheets = rows.Select(Function(row) row.Split(","c)).ToArray}
    End Function
End Class

Public Class ExcelWorkbook
    ''' <summary>
    ''' The one worksheet of a CSV file: its rows of cells.
    ''' </summary>
    Public Worksheets As String()()
End Class
