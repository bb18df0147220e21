' Stand-in for Excel, which cannot be had here: what CreateObject("Excel.Application") gives the report.
' It holds the cells it is given and, once made visible, shows the sheet on standard output, one
' tab-separated line a row.
<ProgId("Excel.Application")>
Public Class Application
    Private ReadOnly Sheet As New Worksheet

    Public ReadOnly Property Workbooks As New Workbooks

    Public ReadOnly Property Worksheets(ByVal index As Integer) As Worksheet
        Get
            Return Sheet
        End Get
    End Property

    Public WriteOnly Property Visible As Boolean
        Set(ByVal value As Boolean)
            If value Then Sheet.Show()
        End Set
    End Property
End Class

Public Class Workbooks
    Public Sub Add()
    End Sub
End Class

Public Class Worksheet
    Private ReadOnly Values As New Dictionary(Of (Integer, Integer), Range)

    Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
        Get
            Dim key = (row, column)
            If Not Values.ContainsKey(key) Then Values(key) = New Range
            Return Values(key)
        End Get
    End Property

    Friend Sub Show()
        Dim rows As Integer = Values.Keys.Select(Function(k) k.Item1).DefaultIfEmpty().Max()
        Dim columns As Integer = Values.Keys.Select(Function(k) k.Item2).DefaultIfEmpty().Max()
        For row As Integer = 1 To rows
            Console.WriteLine(String.Join(vbTab, Enumerable.Range(1, columns).Select(Function(column) Cells(row, column).Value)))
        Next
    End Sub
End Class

Public Class Range
    Public Property Value As Object
End Class
