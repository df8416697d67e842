Imports System.Drawing.Printing

''' <summary>
''' Extends printdocument with data type.
''' </summary>
Public Class PrintDoc(Of T)
    Inherits PrintDocument

    Private _data As T

    ''' <summary>
    ''' Start printing.
    ''' </summary>
    ''' <param name="data">Data for printing.</param>
    Public Overloads Sub Print(ByVal data As T)
        ' Set before MyBase.Print so the page events of this job see the new data.
        _data = data
        MyBase.Print()
    End Sub

    Public Shadows Event PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs, ByVal data As T)

    ''' <summary>
    ''' Calling parent's OnPrintPage with data parameter included.
    ''' </summary>
    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        ' Base PrintPage handlers run first, then handlers that receive the data.
        MyBase.OnPrintPage(e)
        RaiseEvent PrintPage(Me, e, _data)
    End Sub
End Class

''' <summary>
''' Data for Print.
''' </summary>
Public Class PrintPclsData
    ''' <summary>
    ''' True if printing log is needed.
    ''' </summary>
    Public createLog As Boolean = False
    ''' <summary>
    ''' List of parcels for printing.
    ''' </summary>
    Public printedPcls As List(Of String)
End Class
