' Stand-in for Excel's automation object "Excel.Application", which cannot be had here. Gives only what
' Form4's "EXCEL" menu calls: Workbooks.Add(), Visible and ActiveWorkbook.ActiveSheet.Cells(row, column).
' The sheet keeps the cells it is given and writes each as row, column and text to standard output,
' since there is no Excel window here to show them.
Namespace Excel
    <Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Visible As Boolean
        Public ActiveWorkbook As Workbook
        Public ReadOnly Workbooks As New Workbooks(Me)
    End Class

    Public Class Workbooks
        Private ReadOnly Owner As Application
        Friend Sub New(ByVal Owner As Application)
            Me.Owner = Owner
        End Sub
        Public Function Add() As Workbook
            Owner.ActiveWorkbook = New Workbook
            Return Owner.ActiveWorkbook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly ActiveSheet As New Worksheet
    End Class

    Public Class Worksheet
        Public ReadOnly CellValues As New Collections.Generic.Dictionary(Of String, Object)
        Public Property Cells(ByVal Row As Integer, ByVal Column As Integer) As Object
            Get
                Dim Key As String = Row & "," & Column
                Return If(CellValues.ContainsKey(Key), CellValues(Key), Nothing)
            End Get
            Set(ByVal value As Object)
                CellValues(Row & "," & Column) = value
                Console.WriteLine("Excel cell " & Row & "," & Column & ": " & CStr(value))
            End Set
        End Property
    End Class
End Namespace
