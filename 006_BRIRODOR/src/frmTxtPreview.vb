''' <summary>
''' The lines of a fixed-width text file as the import wizard cuts them into columns (" | " between
''' two), shown beside the wizard while the column boundaries are chosen on its sample.
''' </summary>
Public Class frmTxtPreview
End Class
