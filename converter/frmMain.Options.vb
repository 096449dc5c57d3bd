Namespace GALRITIX
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents grpOther As System.Windows.Forms.GroupBox
    Friend WithEvents btnSrcImages As System.Windows.Forms.Button
    Friend WithEvents cboDepartments As System.Windows.Forms.ComboBox
    Friend WithEvents cboInstruments As System.Windows.Forms.ComboBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents chkSplit As System.Windows.Forms.CheckBox
    Friend WithEvents dlgFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtSrcFile As System.Windows.Forms.TextBox

    Public Function AutoFormatDate(ByVal sIn As String) As String

        'Formats date to MM/dd/yyyy format
        Dim sOut As String = ""

        If sIn = "" Then
            AutoFormatDate = sOut
            Exit Function
        End If

        Select Case sIn.ToUpper()

            'Today
            Case "T", "TODAY"
                sOut = Now.ToShortDateString()

            Case "Y", "YESTERDAY"
                sOut = Now.AddDays(-1).ToShortDateString()


                'Last Sunday
            Case "SUN"
                ' DayOfWeek counts from Sunday as 0, so each weekday keyword gives that day in the
                ' current Sunday-to-Saturday week, which can be later than today. On a Wednesday
                ' (3), "MON" is 1 - 3 = -2 days and "FRI" is 5 - 3 = +2 days.
                sOut = Now.AddDays(0 - Now.DayOfWeek).ToShortDateString

            Case "MON"
                sOut = Now.AddDays(1 - Now.DayOfWeek).ToShortDateString

            Case "TUE"
                sOut = Now.AddDays(2 - Now.DayOfWeek).ToShortDateString

            Case "WED"
                sOut = Now.AddDays(3 - Now.DayOfWeek).ToShortDateString

            Case "THU"
                sOut = Now.AddDays(4 - Now.DayOfWeek).ToShortDateString

            Case "FRI"
                sOut = Now.AddDays(5 - Now.DayOfWeek).ToShortDateString

            Case "SAT"
                sOut = Now.AddDays(6 - Now.DayOfWeek).ToShortDateString

        End Select

        'Handles 12/20/2008 by itself
        If InStr(1, sIn, "/") > 0 Then
            Try
                ' Assigning the Date to a String turns it back into text in the current culture. A
                ' failed parse leaves sOut empty.
                sOut = CDate(sIn)
            Catch ex As Exception
            End Try

            '1220
        ElseIf Len(sIn) = 4 Then
            ' Str adds a leading space before a positive number, so "1220" becomes "12/20/ " plus
            ' the current year. IsDate below decides whether that text is accepted.
            sOut = Mid(sIn, 1, 2) & "/" & Mid(sIn, 3, 2) & "/" & Str(Year(Today()))

            '122008
        ElseIf Len(sIn) = 6 Then
            ' The two-digit year, as in "122008" giving "12/20/08", is expanded by DateValue using
            ' the culture's two-digit year rules.
            sOut = Mid(sIn, 1, 2) & "/" & Mid(sIn, 3, 2) & "/" & Mid(sIn, 5, 2)

            '12202008
        ElseIf Len(sIn) = 8 Then
            sOut = Mid(sIn, 1, 2) & "/" & Mid(sIn, 3, 2) & "/" & Mid(sIn, 5, 4)

        End If

        'If we have a good date, return a concatenated date
        If IsDate(sOut) Then
            ' Normalizes every accepted input to MM/dd/yyyy. For example, "1/5/2008" becomes
            ' "01/05/2008".
            AutoFormatDate = Format(DateValue(sOut), "MM/dd/yyyy")

        Else

        End If

    End Function

    Public Function GetMachineName() As String
        Dim sName As String
        'Machine Name
        Try
            ' In a Remote Desktop session CLIENTNAME holds the connecting client's computer name.
            ' A local console session reports "Console", which is treated the same as no value.
            sName = System.Environment.GetEnvironmentVariable("CLIENTNAME")
            If sName = "Console" Then sName = ""
        Catch ex As Exception
            sName = ""
        End Try
        ' Falls back to this computer's own name when there is no usable client name.
        If sName = "" Then sName = System.Environment.MachineName
        GetMachineName = sName

    End Function

    Public Sub LoadMode()

        Dim dt As New DataTable
        dt.Columns.Add("DataMode")

        Dim dr As DataRow

        ' The blank first row lets the box show no selection until a saved or chosen mode applies.
        dr = dt.NewRow
        dr.Item("DataMode") = ""
        dt.Rows.Add(dr)


        dr = dt.NewRow
        dr.Item("DataMode") = "Documents do not exist - add new"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("DataMode") = "Documents exist - update records"
        dt.Rows.Add(dr)

        cboMode.DataSource = dt
        cboMode.DisplayMember = "DataMode"
        ' Set after DataSource so the saved text can select the matching row.
        cboMode.Text = My.Settings.AddUpdateMode

    End Sub

    Public Sub LoadFormats()
        Dim dt As New DataTable
        dt.Columns.Add("FormatName")
        Dim dr As DataRow
        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = ""
        dt.Rows.Add(dr)


        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 1"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 2"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 3"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 4"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 5"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 6"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 7"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 8"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 9"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 10"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "Format 11"
        dt.Rows.Add(dr)

        cboFormat.DataSource = dt
        cboFormat.DisplayMember = "FormatName"
        ' Set after DataSource so the saved format can select its row.
        cboFormat.Text = My.Settings.Format

    End Sub

    Public Sub LoadImageFormats()
        Dim dt As New DataTable
        dt.Columns.Add("FormatName")
        Dim dr As DataRow


        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "DocNumber-PageNumber.tif"
        dt.Rows.Add(dr)

        'FormatName
        dr = dt.NewRow
        dr.Item("FormatName") = "DocNumber.PageNumber"
        dt.Rows.Add(dr)

        cboImageFormat.DataSource = dt
        cboImageFormat.DisplayMember = "FormatName"


    End Sub

    Private Sub txtDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Leave
        ' Empty input stays empty. Input that can't be read as a date leaves the function's result
        ' unset, so the box ends up empty.
        txtDate.Text = AutoFormatDate(txtDate.Text)
    End Sub

    Private Sub radImages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radImages.CheckedChanged
        If radImages.Checked = True Then
            gbImgOpt.Enabled = True
            ' Turning on image mode restores the saved image path and defaults to plain copy.
            radCopy.Checked = True
            gbData.Enabled = False
            txtSrcImages.Enabled = True
            txtSrcImages.Text = My.Settings.ImagePath
            btnSrcImages.Enabled = True
            cboImageFormat.Enabled = True
            lblImageFormat.Enabled = True
            chkImages.Enabled = True
        Else
            ' Leaving image mode clears the path and all copy/move choices. A later SaveSettings
            ' will store these cleared values.
            gbImgOpt.Enabled = False
            radCopy.Checked = False
            radCopySkip.Checked = False
            radMove.Checked = False
            gbData.Enabled = False
            txtSrcImages.Enabled = False
            txtSrcImages.Text = ""
            btnSrcImages.Enabled = False
            cboImageFormat.Enabled = False
            lblImageFormat.Enabled = False
            chkImages.Enabled = False
        End If

    End Sub

    Private Sub cboInstruments_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInstruments.SelectedIndexChanged
    End Sub

    Private Sub btnSrcFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrcFile.Click
        If dlgFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' SafeFileName holds only the file name, without its folder.
            txtSrcFile.Text = dlgFile.SafeFileName
        End If
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    ''' <summary>
    ''' Saves whatever the boxes hold right now, including fields cleared by a mode switch. This
    ''' covers every setting, not only the server ones.
    ''' </summary>
    Public Sub SaveSettings()
        My.Settings.SourceData = txtSrcData.Text
        My.Settings.DestServer = txtDestSQL.Text
        My.Settings.DestDatabase = txtDestDatabase.Text
        My.Settings.ImagePath = txtSrcImages.Text
        My.Settings.LogPath = txtLog.Text
        My.Settings.Format = cboFormat.Text
        My.Settings.FileName = txtSrcFile.Text
        My.Settings.Department = cboDepartments.Text
        My.Settings.Instrument = cboInstruments.Text
        My.Settings.DefaultDate = txtDate.Text
        My.Settings.DefaultNotes = txtNotes.Text
        My.Settings.ConvertDataMode = radData.Checked
        My.Settings.ConvertImagesMode = radImages.Checked
        My.Settings.AddUpdateMode = cboMode.Text
        My.Settings.Save()
        MessageBox.Show("Server settings were successfully saved", "Settings Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Public Sub LoadSettings()

        txtDestSQL.Text = My.Settings.DestServer
        txtDestDatabase.Text = My.Settings.DestDatabase
        txtSrcImages.Text = My.Settings.ImagePath
        txtLog.Text = My.Settings.LogPath
        cboFormat.Text = My.Settings.Format
        txtSrcFile.Text = My.Settings.FileName
        cboDepartments.Text = My.Settings.Department
        cboInstruments.Text = My.Settings.Instrument
        txtDate.Text = My.Settings.DefaultDate
        txtNotes.Text = My.Settings.DefaultNotes
        ' SourceData is not read here. txtSrcData gets its value only through
        ' radData_CheckedChanged.
        radData.Checked = My.Settings.ConvertDataMode
        radImages.Checked = My.Settings.ConvertImagesMode

    End Sub

    Private Sub linkSaveSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSaveSettings.LinkClicked
        SaveSettings()
    End Sub

    Private Sub cboFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedIndexChanged

        ' These cases match the exact item text added in LoadFormats, so renaming an item there
        ' needs the same change here.
        Select Case cboFormat.Text

            Case "Format 3"
                grpOther.Enabled = False
                cboInstruments.Text = ""
                txtDate.Text = ""
                txtNotes.Text = ""
                cboMode.Enabled = False

            Case "Format 2"
                grpOther.Enabled = True
                txtNotes.Enabled = False
                txtNotes.Text = ""
                cboMode.Enabled = False

            ' This case changes only cboMode, so grpOther and txtNotes keep whatever state the
            ' previous selection left them in.
            Case "Format 11"
                cboMode.Enabled = True


            Case Else
                grpOther.Enabled = True
                txtNotes.Enabled = True
                cboMode.Enabled = False
        End Select

    End Sub

    Private Sub radData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radData.CheckedChanged
        If radData.Checked = True Then
            gbData.Enabled = True
            txtSrcData.Enabled = True
            txtSrcData.Text = My.Settings.SourceData
            ' Data mode clears the image path.
            txtSrcImages.Text = ""
            btnSrcBrowse.Enabled = True
        Else
            gbData.Enabled = False
            ' Leaving data mode blanks the format and file, and those blanks are what SaveSettings
            ' stores.
            cboFormat.Text = ""
            txtSrcFile.Text = ""
            txtSrcData.Enabled = False
            txtSrcData.Text = ""
            btnSrcBrowse.Enabled = False
        End If

    End Sub

    Private Sub btnLogBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogBrowse.Click
        If dlgFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLog.Text = dlgFolder.SelectedPath
        End If
    End Sub

    Private Sub cboImageFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImageFormat.SelectedIndexChanged
        ' The dotted naming scheme always forces splitting off. This must match the item text in
        ' LoadImageFormats.
        If cboImageFormat.Text = "DocNumber.PageNumber" Then
            chkSplit.Checked = False
            chkSplit.Enabled = False
        Else
            chkSplit.Enabled = True
        End If
    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

End Class
End Namespace
