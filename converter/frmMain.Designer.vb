Namespace GALRITIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.radData = New System.Windows.Forms.RadioButton()
        Me.radImages = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDestSQL = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDestDatabase = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.btnLogBrowse = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSrcData = New System.Windows.Forms.TextBox()
        Me.btnSrcBrowse = New System.Windows.Forms.Button()
        Me.gbData = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboFormat = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboMode = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSrcFile = New System.Windows.Forms.TextBox()
        Me.btnSrcFile = New System.Windows.Forms.Button()
        Me.grpOther = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboDepartments = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboInstruments = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSrcImages = New System.Windows.Forms.TextBox()
        Me.btnSrcImages = New System.Windows.Forms.Button()
        Me.lblImageFormat = New System.Windows.Forms.Label()
        Me.cboImageFormat = New System.Windows.Forms.ComboBox()
        Me.chkSplit = New System.Windows.Forms.CheckBox()
        Me.chkImages = New System.Windows.Forms.CheckBox()
        Me.gbImgOpt = New System.Windows.Forms.GroupBox()
        Me.radCopy = New System.Windows.Forms.RadioButton()
        Me.radCopySkip = New System.Windows.Forms.RadioButton()
        Me.radMove = New System.Windows.Forms.RadioButton()
        Me.linkSaveSettings = New System.Windows.Forms.LinkLabel()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.dlgFile = New System.Windows.Forms.OpenFileDialog()
        Me.gbData.SuspendLayout()
        Me.grpOther.SuspendLayout()
        Me.gbImgOpt.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = False
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVersion.Location = New System.Drawing.Point(480, 14)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(140, 20)
        Me.lblVersion.Text = "Version"
        '
        'radData
        '
        Me.radData.AutoSize = True
        Me.radData.Location = New System.Drawing.Point(12, 12)
        Me.radData.Name = "radData"
        Me.radData.Text = "Convert data"
        '
        'radImages
        '
        Me.radImages.AutoSize = True
        Me.radImages.Location = New System.Drawing.Point(130, 12)
        Me.radImages.Name = "radImages"
        Me.radImages.Text = "Convert images"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "SQL Server"
        '
        'txtDestSQL
        '
        Me.txtDestSQL.Location = New System.Drawing.Point(130, 42)
        Me.txtDestSQL.Name = "txtDestSQL"
        Me.txtDestSQL.Size = New System.Drawing.Size(200, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(345, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Database"
        '
        'txtDestDatabase
        '
        Me.txtDestDatabase.Location = New System.Drawing.Point(420, 42)
        Me.txtDestDatabase.Name = "txtDestDatabase"
        Me.txtDestDatabase.Size = New System.Drawing.Size(200, 20)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Log folder"
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(130, 72)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(410, 20)
        '
        'btnLogBrowse
        '
        Me.btnLogBrowse.Location = New System.Drawing.Point(550, 70)
        Me.btnLogBrowse.Name = "btnLogBrowse"
        Me.btnLogBrowse.Size = New System.Drawing.Size(70, 24)
        Me.btnLogBrowse.Text = "..."
        Me.btnLogBrowse.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Source data folder"
        '
        'txtSrcData
        '
        Me.txtSrcData.Location = New System.Drawing.Point(130, 102)
        Me.txtSrcData.Name = "txtSrcData"
        Me.txtSrcData.Size = New System.Drawing.Size(410, 20)
        '
        'btnSrcBrowse
        '
        Me.btnSrcBrowse.Location = New System.Drawing.Point(550, 100)
        Me.btnSrcBrowse.Name = "btnSrcBrowse"
        Me.btnSrcBrowse.Size = New System.Drawing.Size(70, 24)
        Me.btnSrcBrowse.Text = "..."
        Me.btnSrcBrowse.UseVisualStyleBackColor = True
        '
        'gbData
        '
        Me.gbData.Location = New System.Drawing.Point(12, 132)
        Me.gbData.Name = "gbData"
        Me.gbData.Size = New System.Drawing.Size(608, 88)
        Me.gbData.Text = "Data"
        Me.gbData.Controls.Add(Me.Label5)
        Me.gbData.Controls.Add(Me.cboFormat)
        Me.gbData.Controls.Add(Me.Label6)
        Me.gbData.Controls.Add(Me.cboMode)
        Me.gbData.Controls.Add(Me.Label7)
        Me.gbData.Controls.Add(Me.txtSrcFile)
        Me.gbData.Controls.Add(Me.btnSrcFile)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Format"
        '
        'cboFormat
        '
        Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormat.Location = New System.Drawing.Point(118, 22)
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.Size = New System.Drawing.Size(150, 21)
        Me.cboFormat.FormattingEnabled = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(285, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Mode"
        '
        'cboMode
        '
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.Location = New System.Drawing.Point(338, 22)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(257, 21)
        Me.cboMode.FormattingEnabled = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Source file"
        '
        'txtSrcFile
        '
        Me.txtSrcFile.Location = New System.Drawing.Point(118, 52)
        Me.txtSrcFile.Name = "txtSrcFile"
        Me.txtSrcFile.Size = New System.Drawing.Size(397, 20)
        '
        'btnSrcFile
        '
        Me.btnSrcFile.Location = New System.Drawing.Point(525, 50)
        Me.btnSrcFile.Name = "btnSrcFile"
        Me.btnSrcFile.Size = New System.Drawing.Size(70, 24)
        Me.btnSrcFile.Text = "..."
        Me.btnSrcFile.UseVisualStyleBackColor = True
        '
        'grpOther
        '
        Me.grpOther.Location = New System.Drawing.Point(12, 228)
        Me.grpOther.Name = "grpOther"
        Me.grpOther.Size = New System.Drawing.Size(608, 88)
        Me.grpOther.Text = "Defaults"
        Me.grpOther.Controls.Add(Me.Label9)
        Me.grpOther.Controls.Add(Me.cboDepartments)
        Me.grpOther.Controls.Add(Me.Label10)
        Me.grpOther.Controls.Add(Me.cboInstruments)
        Me.grpOther.Controls.Add(Me.Label8)
        Me.grpOther.Controls.Add(Me.txtDate)
        Me.grpOther.Controls.Add(Me.Label11)
        Me.grpOther.Controls.Add(Me.txtNotes)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Department"
        '
        'cboDepartments
        '
        Me.cboDepartments.Location = New System.Drawing.Point(118, 22)
        Me.cboDepartments.Name = "cboDepartments"
        Me.cboDepartments.Size = New System.Drawing.Size(170, 21)
        Me.cboDepartments.FormattingEnabled = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(305, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Instrument"
        '
        'cboInstruments
        '
        Me.cboInstruments.Location = New System.Drawing.Point(390, 22)
        Me.cboInstruments.Name = "cboInstruments"
        Me.cboInstruments.Size = New System.Drawing.Size(205, 21)
        Me.cboInstruments.FormattingEnabled = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Date"
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(118, 52)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(170, 20)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(305, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Notes"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(390, 52)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(205, 20)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 333)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Images folder"
        '
        'txtSrcImages
        '
        Me.txtSrcImages.Enabled = False
        Me.txtSrcImages.Location = New System.Drawing.Point(130, 330)
        Me.txtSrcImages.Name = "txtSrcImages"
        Me.txtSrcImages.Size = New System.Drawing.Size(410, 20)
        '
        'btnSrcImages
        '
        Me.btnSrcImages.Enabled = False
        Me.btnSrcImages.Location = New System.Drawing.Point(550, 328)
        Me.btnSrcImages.Name = "btnSrcImages"
        Me.btnSrcImages.Size = New System.Drawing.Size(70, 24)
        Me.btnSrcImages.Text = "..."
        Me.btnSrcImages.UseVisualStyleBackColor = True
        '
        'lblImageFormat
        '
        Me.lblImageFormat.AutoSize = True
        Me.lblImageFormat.Location = New System.Drawing.Point(12, 363)
        Me.lblImageFormat.Name = "lblImageFormat"
        Me.lblImageFormat.Text = "Image format"
        '
        'cboImageFormat
        '
        Me.cboImageFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImageFormat.Location = New System.Drawing.Point(130, 360)
        Me.cboImageFormat.Name = "cboImageFormat"
        Me.cboImageFormat.Size = New System.Drawing.Size(200, 21)
        Me.cboImageFormat.FormattingEnabled = True
        '
        'chkSplit
        '
        Me.chkSplit.AutoSize = True
        Me.chkSplit.Location = New System.Drawing.Point(350, 362)
        Me.chkSplit.Name = "chkSplit"
        Me.chkSplit.Text = "Split multi-page TIFF"
        '
        'chkImages
        '
        Me.chkImages.AutoSize = True
        Me.chkImages.Location = New System.Drawing.Point(12, 400)
        Me.chkImages.Name = "chkImages"
        Me.chkImages.Text = "Store images"
        '
        'gbImgOpt
        '
        Me.gbImgOpt.Enabled = False
        Me.gbImgOpt.Location = New System.Drawing.Point(130, 388)
        Me.gbImgOpt.Name = "gbImgOpt"
        Me.gbImgOpt.Size = New System.Drawing.Size(490, 46)
        Me.gbImgOpt.Controls.Add(Me.radCopy)
        Me.gbImgOpt.Controls.Add(Me.radCopySkip)
        Me.gbImgOpt.Controls.Add(Me.radMove)
        '
        'radCopy
        '
        Me.radCopy.AutoSize = True
        Me.radCopy.Location = New System.Drawing.Point(10, 17)
        Me.radCopy.Name = "radCopy"
        Me.radCopy.Text = "Copy"
        '
        'radCopySkip
        '
        Me.radCopySkip.AutoSize = True
        Me.radCopySkip.Location = New System.Drawing.Point(110, 17)
        Me.radCopySkip.Name = "radCopySkip"
        Me.radCopySkip.Text = "Copy (skip existing)"
        '
        'radMove
        '
        Me.radMove.AutoSize = True
        Me.radMove.Location = New System.Drawing.Point(300, 17)
        Me.radMove.Name = "radMove"
        Me.radMove.Text = "Move"
        '
        'linkSaveSettings
        '
        Me.linkSaveSettings.AutoSize = True
        Me.linkSaveSettings.Location = New System.Drawing.Point(12, 452)
        Me.linkSaveSettings.Name = "linkSaveSettings"
        Me.linkSaveSettings.Text = "Save settings"
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(520, 446)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(100, 28)
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Location = New System.Drawing.Point(12, 485)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(608, 20)
        '
        'dlgFile
        '
        Me.dlgFile.Filter = "Text files (*.txt;*.csv)|*.txt;*.csv|All files (*.*)|*.*"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 515)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.radData)
        Me.Controls.Add(Me.radImages)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDestSQL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDestDatabase)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.btnLogBrowse)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSrcData)
        Me.Controls.Add(Me.btnSrcBrowse)
        Me.Controls.Add(Me.gbData)
        Me.Controls.Add(Me.grpOther)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtSrcImages)
        Me.Controls.Add(Me.btnSrcImages)
        Me.Controls.Add(Me.lblImageFormat)
        Me.Controls.Add(Me.cboImageFormat)
        Me.Controls.Add(Me.chkSplit)
        Me.Controls.Add(Me.chkImages)
        Me.Controls.Add(Me.gbImgOpt)
        Me.Controls.Add(Me.linkSaveSettings)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Document and Image Converter"
        Me.gbData.ResumeLayout(False)
        Me.gbData.PerformLayout()
        Me.grpOther.ResumeLayout(False)
        Me.grpOther.PerformLayout()
        Me.gbImgOpt.ResumeLayout(False)
        Me.gbImgOpt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnLogBrowse As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSrcFile As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents linkSaveSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label

End Class
End Namespace
