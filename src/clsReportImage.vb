' Pairs a DataTable with an image held as an untyped object through two read-write properties; set
' stores the given reference as is.
Imports ZedGraph
Imports Microsoft.Reporting.WinForms
Public Class clsReportImage
    Private table As DataTable
    Private image As Object
    Property tab As DataTable
        Get
            Return table
        End Get
        Set(ByVal value As DataTable)
            table = value
        End Set
    End Property
    Property ImageRp() As Object
        Get
            Return image
        End Get
        Set(ByVal value As Object)
            image = value
        End Set
    End Property
End Class
