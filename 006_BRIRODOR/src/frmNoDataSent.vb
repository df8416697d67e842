''' <summary>
''' The notice behind pctWarning: printed parcel data waits to be sent. Send closes it with OK, Later
''' with Cancel.
''' </summary>
Public Class frmNoDataSent
End Class
