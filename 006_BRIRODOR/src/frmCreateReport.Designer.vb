<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCreateReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateReport))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.pnlIntro = New System.Windows.Forms.Panel()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.pnlFinish = New System.Windows.Forms.Panel()
        Me.lblFinish = New System.Windows.Forms.Label()
        Me.pnlSelect = New System.Windows.Forms.Panel()
        Me.chbOnlyToFile = New System.Windows.Forms.CheckBox()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.grpLengthUsing = New System.Windows.Forms.GroupBox()
        Me.lblUsedWTitle = New System.Windows.Forms.Label()
        Me.lblUsedW = New System.Windows.Forms.Label()
        Me.grpPageSetup = New System.Windows.Forms.GroupBox()
        Me.radLandScape = New System.Windows.Forms.RadioButton()
        Me.radNormal = New System.Windows.Forms.RadioButton()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.lblForSelect = New System.Windows.Forms.Label()
        Me.pctDown = New System.Windows.Forms.PictureBox()
        Me.pctUp = New System.Windows.Forms.PictureBox()
        Me.pctLeft = New System.Windows.Forms.PictureBox()
        Me.pctRight = New System.Windows.Forms.PictureBox()
        Me.lstSelected = New System.Windows.Forms.ListBox()
        Me.lstForSelect = New System.Windows.Forms.ListBox()
        Me.lblSelectTitle = New System.Windows.Forms.Label()
        Me.pnlSort = New System.Windows.Forms.Panel()
        Me.chbSumPrint = New System.Windows.Forms.CheckBox()
        Me.lblSelected1 = New System.Windows.Forms.Label()
        Me.lblForSelect1 = New System.Windows.Forms.Label()
        Me.pctDown1 = New System.Windows.Forms.PictureBox()
        Me.pctUp1 = New System.Windows.Forms.PictureBox()
        Me.pctLeft1 = New System.Windows.Forms.PictureBox()
        Me.pctRight1 = New System.Windows.Forms.PictureBox()
        Me.lstSelected1 = New System.Windows.Forms.ListBox()
        Me.lstForSelect1 = New System.Windows.Forms.ListBox()
        Me.lblSortTitle = New System.Windows.Forms.Label()
        Me.pctHelp = New System.Windows.Forms.PictureBox()
        Me.pnlIntro.SuspendLayout()
        Me.pnlFinish.SuspendLayout()
        Me.pnlSelect.SuspendLayout()
        Me.grpLengthUsing.SuspendLayout()
        Me.grpPageSetup.SuspendLayout()
        CType(Me.pctDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSort.SuspendLayout()
        CType(Me.pctDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctUp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLeft1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctRight1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.Name = "btnNext"
        '
        'btnPrev
        '
        resources.ApplyResources(Me.btnPrev, "btnPrev")
        Me.btnPrev.Name = "btnPrev"
        '
        'pnlIntro
        '
        Me.pnlIntro.Controls.Add(Me.txtName)
        Me.pnlIntro.Controls.Add(Me.lblName)
        Me.pnlIntro.Controls.Add(Me.lblInfo)
        resources.ApplyResources(Me.pnlIntro, "pnlIntro")
        Me.pnlIntro.Name = "pnlIntro"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.txtName.ForeColor = System.Drawing.Color.FromArgb(6, 26, 177)
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'lblInfo
        '
        resources.ApplyResources(Me.lblInfo, "lblInfo")
        Me.lblInfo.Name = "lblInfo"
        '
        'pnlFinish
        '
        Me.pnlFinish.Controls.Add(Me.lblFinish)
        resources.ApplyResources(Me.pnlFinish, "pnlFinish")
        Me.pnlFinish.Name = "pnlFinish"
        '
        'lblFinish
        '
        resources.ApplyResources(Me.lblFinish, "lblFinish")
        Me.lblFinish.Name = "lblFinish"
        '
        'pnlSelect
        '
        Me.pnlSelect.Controls.Add(Me.chbOnlyToFile)
        Me.pnlSelect.Controls.Add(Me.lblFont)
        Me.pnlSelect.Controls.Add(Me.grpLengthUsing)
        Me.pnlSelect.Controls.Add(Me.grpPageSetup)
        Me.pnlSelect.Controls.Add(Me.lblSelected)
        Me.pnlSelect.Controls.Add(Me.lblForSelect)
        Me.pnlSelect.Controls.Add(Me.pctDown)
        Me.pnlSelect.Controls.Add(Me.pctUp)
        Me.pnlSelect.Controls.Add(Me.pctLeft)
        Me.pnlSelect.Controls.Add(Me.pctRight)
        Me.pnlSelect.Controls.Add(Me.lstSelected)
        Me.pnlSelect.Controls.Add(Me.lstForSelect)
        Me.pnlSelect.Controls.Add(Me.lblSelectTitle)
        resources.ApplyResources(Me.pnlSelect, "pnlSelect")
        Me.pnlSelect.Name = "pnlSelect"
        '
        'chbOnlyToFile
        '
        resources.ApplyResources(Me.chbOnlyToFile, "chbOnlyToFile")
        Me.chbOnlyToFile.Name = "chbOnlyToFile"
        Me.chbOnlyToFile.UseVisualStyleBackColor = True
        '
        'lblFont
        '
        resources.ApplyResources(Me.lblFont, "lblFont")
        Me.lblFont.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFont.Name = "lblFont"
        '
        'grpLengthUsing
        '
        Me.grpLengthUsing.Controls.Add(Me.lblUsedWTitle)
        Me.grpLengthUsing.Controls.Add(Me.lblUsedW)
        resources.ApplyResources(Me.grpLengthUsing, "grpLengthUsing")
        Me.grpLengthUsing.Name = "grpLengthUsing"
        Me.grpLengthUsing.TabStop = False
        '
        'lblUsedWTitle
        '
        resources.ApplyResources(Me.lblUsedWTitle, "lblUsedWTitle")
        Me.lblUsedWTitle.Name = "lblUsedWTitle"
        '
        'lblUsedW
        '
        resources.ApplyResources(Me.lblUsedW, "lblUsedW")
        Me.lblUsedW.Name = "lblUsedW"
        '
        'grpPageSetup
        '
        Me.grpPageSetup.Controls.Add(Me.radLandScape)
        Me.grpPageSetup.Controls.Add(Me.radNormal)
        resources.ApplyResources(Me.grpPageSetup, "grpPageSetup")
        Me.grpPageSetup.Name = "grpPageSetup"
        Me.grpPageSetup.TabStop = False
        '
        'radLandScape
        '
        resources.ApplyResources(Me.radLandScape, "radLandScape")
        Me.radLandScape.Name = "radLandScape"
        '
        'radNormal
        '
        Me.radNormal.Checked = True
        resources.ApplyResources(Me.radNormal, "radNormal")
        Me.radNormal.Name = "radNormal"
        Me.radNormal.TabStop = True
        '
        'lblSelected
        '
        resources.ApplyResources(Me.lblSelected, "lblSelected")
        Me.lblSelected.Name = "lblSelected"
        '
        'lblForSelect
        '
        resources.ApplyResources(Me.lblForSelect, "lblForSelect")
        Me.lblForSelect.Name = "lblForSelect"
        '
        'pctDown
        '
        Me.pctDown.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctDown.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctDown, "pctDown")
        Me.pctDown.Name = "pctDown"
        Me.pctDown.TabStop = False
        '
        'pctUp
        '
        Me.pctUp.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctUp.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctUp, "pctUp")
        Me.pctUp.Name = "pctUp"
        Me.pctUp.TabStop = False
        '
        'pctLeft
        '
        Me.pctLeft.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctLeft.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctLeft, "pctLeft")
        Me.pctLeft.Name = "pctLeft"
        Me.pctLeft.TabStop = False
        '
        'pctRight
        '
        Me.pctRight.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctRight.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctRight, "pctRight")
        Me.pctRight.Name = "pctRight"
        Me.pctRight.TabStop = False
        '
        'lstSelected
        '
        resources.ApplyResources(Me.lstSelected, "lstSelected")
        Me.lstSelected.Name = "lstSelected"
        '
        'lstForSelect
        '
        resources.ApplyResources(Me.lstForSelect, "lstForSelect")
        Me.lstForSelect.Name = "lstForSelect"
        '
        'lblSelectTitle
        '
        resources.ApplyResources(Me.lblSelectTitle, "lblSelectTitle")
        Me.lblSelectTitle.Name = "lblSelectTitle"
        '
        'pnlSort
        '
        Me.pnlSort.Controls.Add(Me.chbSumPrint)
        Me.pnlSort.Controls.Add(Me.lblSelected1)
        Me.pnlSort.Controls.Add(Me.lblForSelect1)
        Me.pnlSort.Controls.Add(Me.pctDown1)
        Me.pnlSort.Controls.Add(Me.pctUp1)
        Me.pnlSort.Controls.Add(Me.pctLeft1)
        Me.pnlSort.Controls.Add(Me.pctRight1)
        Me.pnlSort.Controls.Add(Me.lstSelected1)
        Me.pnlSort.Controls.Add(Me.lstForSelect1)
        Me.pnlSort.Controls.Add(Me.lblSortTitle)
        resources.ApplyResources(Me.pnlSort, "pnlSort")
        Me.pnlSort.Name = "pnlSort"
        '
        'chbSumPrint
        '
        resources.ApplyResources(Me.chbSumPrint, "chbSumPrint")
        Me.chbSumPrint.Name = "chbSumPrint"
        '
        'lblSelected1
        '
        resources.ApplyResources(Me.lblSelected1, "lblSelected1")
        Me.lblSelected1.Name = "lblSelected1"
        '
        'lblForSelect1
        '
        resources.ApplyResources(Me.lblForSelect1, "lblForSelect1")
        Me.lblForSelect1.Name = "lblForSelect1"
        '
        'pctDown1
        '
        Me.pctDown1.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctDown1.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctDown1, "pctDown1")
        Me.pctDown1.Name = "pctDown1"
        Me.pctDown1.TabStop = False
        '
        'pctUp1
        '
        Me.pctUp1.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctUp1.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctUp1, "pctUp1")
        Me.pctUp1.Name = "pctUp1"
        Me.pctUp1.TabStop = False
        '
        'pctLeft1
        '
        Me.pctLeft1.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctLeft1.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctLeft1, "pctLeft1")
        Me.pctLeft1.Name = "pctLeft1"
        Me.pctLeft1.TabStop = False
        '
        'pctRight1
        '
        Me.pctRight1.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.pctRight1.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        resources.ApplyResources(Me.pctRight1, "pctRight1")
        Me.pctRight1.Name = "pctRight1"
        Me.pctRight1.TabStop = False
        '
        'lstSelected1
        '
        resources.ApplyResources(Me.lstSelected1, "lstSelected1")
        Me.lstSelected1.Name = "lstSelected1"
        '
        'lstForSelect1
        '
        resources.ApplyResources(Me.lstForSelect1, "lstForSelect1")
        Me.lstForSelect1.Name = "lstForSelect1"
        '
        'lblSortTitle
        '
        resources.ApplyResources(Me.lblSortTitle, "lblSortTitle")
        Me.lblSortTitle.Name = "lblSortTitle"
        '
        'pctHelp
        '
        Me.pctHelp.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.pctHelp, "pctHelp")
        Me.pctHelp.Name = "pctHelp"
        Me.pctHelp.TabStop = False
        '
        'frmCreateReport
        '
        Me.AcceptButton = Me.btnNext
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(6, 26, 177)
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.pctHelp)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlIntro)
        Me.Controls.Add(Me.pnlFinish)
        Me.Controls.Add(Me.pnlSort)
        Me.Controls.Add(Me.pnlSelect)
        Me.ForeColor = System.Drawing.Color.FromArgb(255, 204, 0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateReport"
        Me.Icon = My.Resources.BRIRODORIcon
        Me.ShowInTaskbar = False
        Me.pnlIntro.ResumeLayout(False)
        Me.pnlIntro.PerformLayout()
        Me.pnlFinish.ResumeLayout(False)
        Me.pnlSelect.ResumeLayout(False)
        Me.pnlSelect.PerformLayout()
        Me.grpLengthUsing.ResumeLayout(False)
        Me.grpPageSetup.ResumeLayout(False)
        CType(Me.pctDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSort.ResumeLayout(False)
        CType(Me.pctDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctUp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLeft1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctRight1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pnlIntro As System.Windows.Forms.Panel
    Friend WithEvents pnlFinish As System.Windows.Forms.Panel
    Friend WithEvents lblFinish As System.Windows.Forms.Label
    Friend WithEvents lstForSelect As System.Windows.Forms.ListBox
    Friend WithEvents lstSelected As System.Windows.Forms.ListBox
    Friend WithEvents lblForSelect As System.Windows.Forms.Label
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents grpPageSetup As System.Windows.Forms.GroupBox
    Friend WithEvents pctRight As System.Windows.Forms.PictureBox
    Friend WithEvents pctLeft As System.Windows.Forms.PictureBox
    Friend WithEvents pctUp As System.Windows.Forms.PictureBox
    Friend WithEvents pctDown As System.Windows.Forms.PictureBox
    Friend WithEvents pnlSelect As System.Windows.Forms.Panel
    Friend WithEvents lblSelectTitle As System.Windows.Forms.Label
    Friend WithEvents pnlSort As System.Windows.Forms.Panel
    Friend WithEvents radNormal As System.Windows.Forms.RadioButton
    Friend WithEvents lblSelected1 As System.Windows.Forms.Label
    Friend WithEvents lblForSelect1 As System.Windows.Forms.Label
    Friend WithEvents lstSelected1 As System.Windows.Forms.ListBox
    Friend WithEvents lstForSelect1 As System.Windows.Forms.ListBox
    Friend WithEvents lblSortTitle As System.Windows.Forms.Label
    Friend WithEvents pctDown1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctUp1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctLeft1 As System.Windows.Forms.PictureBox
    Friend WithEvents pctRight1 As System.Windows.Forms.PictureBox
    Friend WithEvents chbSumPrint As System.Windows.Forms.CheckBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents grpLengthUsing As System.Windows.Forms.GroupBox
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents lblUsedWTitle As System.Windows.Forms.Label
    Friend WithEvents lblUsedW As System.Windows.Forms.Label
    Friend WithEvents radLandScape As System.Windows.Forms.RadioButton
    Friend WithEvents chbOnlyToFile As System.Windows.Forms.CheckBox
    Friend WithEvents pctHelp As PictureBox
End Class
