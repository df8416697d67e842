Option Strict Off
Option Explicit On

Imports CS_Common.Utils
Imports CS_Common.dataimport
Imports CS_Common.sendingProps
Imports System.Data.Odbc
Imports VB_Common.ImportLib

Partial Public Class frmDataImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With Option Strict Off in this file, late binding and implicit narrowing compile. A
    ''' misspelled member on an Object value or an out-of-range conversion fails only when that line
    ''' runs.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ppdLabelList As PrintPreviewDialog
    Friend WithEvents pdocLL As Drawing.Printing.PrintDocument
    Friend WithEvents dlgPrint As PrintDialog
    ''' <summary>
    ''' Every control field is declared WithEvents, so assigning an instance attaches the
    ''' Handles-clause handlers of this class, and assigning a different instance moves those
    ''' handlers to the new one. Friend lets any code in the same assembly reach these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents btnCancel As RoundedButton
    Friend WithEvents btnNext As RoundedButton
    Friend WithEvents btnPrev As RoundedButton
    Friend WithEvents lblInfo As Label
    Friend WithEvents pnlIntro As Panel
    Friend WithEvents lblSavedSettings As Label
    Friend WithEvents lstSettings As ListBox
    Friend WithEvents pnlType As Panel
    Friend WithEvents lblType As Label
    Friend WithEvents cmbType As ComboBox
    Friend WithEvents lblTable As Label
    Friend WithEvents lblNr3 As Label
    Friend WithEvents cmbTable As ComboBox
    Friend WithEvents lblUser As Label
    Friend WithEvents lblPassword As Label
    Friend WithEvents txtUser As TextBox
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents btnConnect As RoundedButton
    Friend WithEvents pnlSender As Panel
    Friend WithEvents lblSMatchCode As Label
    Friend WithEvents cmbSContact As ComboBox
    Friend WithEvents lblSContact As Label
    Friend WithEvents cmbSCountry As ComboBox
    Friend WithEvents lblSCountry As Label
    Friend WithEvents cmbSZip As ComboBox
    Friend WithEvents lblSZip As Label
    Friend WithEvents cmbSCity As ComboBox
    Friend WithEvents lblSCity As Label
    Friend WithEvents cmbSAddress As ComboBox
    Friend WithEvents lblSAddress As Label
    Friend WithEvents cmbSName As ComboBox
    Friend WithEvents lblSName As Label
    Friend WithEvents btnSFromClientDB As RoundedButton
    Friend WithEvents cmbSMatchCode As ComboBox
    Friend WithEvents pnlProcess As Panel
    Friend WithEvents pnlProcIn As Panel
    Friend WithEvents grpSender As GroupBox
    Friend WithEvents grpParcel As GroupBox
    Friend WithEvents lblPCodRef As Label
    Friend WithEvents lblPClientRef As Label
    Friend WithEvents lblPCod As Label
    Friend WithEvents lblPWeight As Label
    Friend WithEvents lblPContent As Label
    Friend WithEvents grpConsig As GroupBox
    Friend WithEvents txtPCContact As TextBox
    Friend WithEvents txtPCCountry As TextBox
    Friend WithEvents txtPCZip As TextBox
    Friend WithEvents txtPCCity As TextBox
    Friend WithEvents txtPCAddress As TextBox
    Friend WithEvents txtPCName As TextBox
    Friend WithEvents txtPCMatchCode As TextBox
    Friend WithEvents lblPCMatchCode As Label
    Friend WithEvents lblPCContact As Label
    Friend WithEvents lblPCCountry As Label
    Friend WithEvents lblPCZip As Label
    Friend WithEvents lblPCCity As Label
    Friend WithEvents lblPCAddress As Label
    Friend WithEvents lblPCName As Label
    Friend WithEvents txtPClientRef As TextBox
    Friend WithEvents txtPCodRef As TextBox
    Friend WithEvents txtPCod As TextBox
    Friend WithEvents txtPWeight As TextBox

    Private ActStep As StepID
    ''' <summary>
    ''' Arrays start as Nothing, not empty. Test for Nothing before reading Length or calling
    ''' UBound, because both fail on Nothing.
    ''' </summary>
    Private PDatas() As ParcelData
    Private CDatas() As ClientData
    Private CDI As Boolean
    Private OKFiles As String
    Private loadedSettings As String
    Private selFile As String


    ''' <summary>
    ''' This is Nothing until a sample is assigned, so the same Nothing check as for PDatas applies
    ''' before indexing.
    ''' </summary>
    Private sampleText() As String
    Private fixedRangesCount As Integer

    Private origLeft As Integer
    ''' <summary>
    ''' One field holds one preview window. Assigning a new instance drops the reference to the
    ''' previous one without closing it.
    ''' </summary>
    Private previewFrm As frmTxtPreview

End Class
