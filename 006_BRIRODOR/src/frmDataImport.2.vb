Imports System.Data.Odbc
Imports System.IO

Partial Public Class frmDataImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created unopened with each form instance; the connection string has to be set before it can
    ''' be opened.
    ''' </summary>
    Dim ImportDBCon As New OdbcConnection
    Dim ActPrevData As Long = -1
    ''' <summary>
    ''' Field initializers run before the constructor body, so these resources are read when the
    ''' form is built, ahead of InitializeComponent. A resource that is not an Image throws
    ''' InvalidCastException here and the form cannot be created.
    ''' </summary>
    Dim imgOK As Image = CType(ResMan.GetObject("ok"), Image)
    Dim imgX As Image = CType(ResMan.GetObject("x"), Image)
    Dim EchoPackParcelNrs As String = ""
    Dim ImportSettingsSaved As Boolean = False
    ''' <summary>
    ''' The path is fixed once per form instance, under the folder the executable was started from.
    ''' </summary>
    Dim settingsFile As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "IWTempl.xml")
    Private countryError As String = "ExportParcelNoContact"

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so no control field can be used before
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then, so components are released only on an explicit Dispose.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is always disposed, whichever branch ran above.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

End Class
