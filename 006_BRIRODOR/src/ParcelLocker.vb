Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BrirodorConnect2008
Imports System.Threading.Thread
Imports BRIRODOR.DalveTor.APIServiceData
Public Module ParcelLocker
    ''' <summary>
    ''' Module members are shared, so every caller reads this one buffer.
    ''' </summary>
    Public UsedParcels As New System.Text.StringBuilder

End Module
