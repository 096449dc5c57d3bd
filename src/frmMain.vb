Imports System.Data.OleDb
Imports System.Data.Odbc
Namespace GALRITIX
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents gbImgOpt As System.Windows.Forms.GroupBox
    Friend WithEvents txtSrcImages As System.Windows.Forms.TextBox
    Friend WithEvents txtSrcData As System.Windows.Forms.TextBox
    Friend WithEvents btnSrcBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDestDatabase As System.Windows.Forms.TextBox
    Friend WithEvents txtDestSQL As System.Windows.Forms.TextBox
    Friend WithEvents chkImages As System.Windows.Forms.CheckBox
    Friend WithEvents radMove As System.Windows.Forms.RadioButton
    Friend WithEvents radCopySkip As System.Windows.Forms.RadioButton
    Friend WithEvents radCopy As System.Windows.Forms.RadioButton
    Friend WithEvents dlgFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents gbData As System.Windows.Forms.GroupBox
    Friend WithEvents cboFormat As System.Windows.Forms.ComboBox
    Friend WithEvents radImages As System.Windows.Forms.RadioButton
    Friend WithEvents radData As System.Windows.Forms.RadioButton
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents cboImageFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox

#Region "Global Variables"

    Dim mLogFile As IO.FileStream
    Dim mLogWriter As IO.StreamWriter
    Dim mDataMode As String = String.Empty
    Dim mWarning As Boolean

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Data Structures"


    ''' <summary>
    ''' The name match ignores case, and the function returns 0 when no row matches or the matching
    ''' InstrumentID is null.
    ''' </summary>
    Public Function GetInstrumentID(ByVal dt As DataTable, ByVal sName As String) As Integer
        For Each dr As DataRow In dt.Rows
            If UCase(dr!Name) = UCase(sName) Then
                Return Val(dr!InstrumentID & "")
            End If
        Next
    End Function

    Dim conPage As New OleDbConnection
    Dim cmdPage As New OleDbCommand

    Public Function GetInstrumentIDByName(ByVal con As Global.System.Data.OleDb.OleDbConnection, ByVal inst As String) As Integer
        Dim cmd As New Global.System.Data.OleDb.OleDbCommand

        cmd.Connection = con
        ' When no row matches, ExecuteScalar gives Nothing; appending an empty string turns that
        ' into "", and Val then returns 0.
        cmd.CommandText = "SELECT InstrumentID FROM Instruments WHERE [Name] = ?"
        cmd.Parameters.AddWithValue("@Name", inst & "")
        GetInstrumentIDByName = Val(cmd.ExecuteScalar & String.Empty)
        cmd.Dispose()
    End Function


    Public Function GetInstrumentID(ByVal con As Global.System.Data.OleDb.OleDbConnection, ByVal code As String) As Integer
        Dim cmd As New Global.System.Data.OleDb.OleDbCommand

        cmd.Connection = con
        cmd.CommandText = "SELECT InstrumentID FROM Instruments WHERE Code = ?"
        cmd.Parameters.AddWithValue("@Code", code & "")
        GetInstrumentID = Val(cmd.ExecuteScalar & String.Empty)
        cmd.Dispose()
    End Function
    Private Sub txtDestDatabase_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A failure here is ignored, so leaving the field with a bad database name keeps the old
        ' lists and shows no error.
        Try
            LoadDepartments()
            LoadInstruments()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtDestDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Public Function GetPartyID(ByVal con As Global.System.Data.OleDb.OleDbConnection, ByVal DocNum As String, ByVal Party As String, ByVal Type As String, ByVal Sort As String, ByVal dept As Integer) As Integer
        Dim cmd As New Global.System.Data.OleDb.OleDbCommand

        cmd.Connection = con
        ' CInt throws on empty or non-numeric Type or Sort text, so the lookup fails rather than
        ' returning 0.
        cmd.CommandText = "SELECT PartyID FROM Parties WHERE DocID = " & GetDocID(con, DocNum, dept) & " AND PartyName = '" & SqlSafe(Party) & "' AND PartyType = " & CInt(Type) & " AND SortOrder = " & CInt(Sort)
        GetPartyID = Val(cmd.ExecuteScalar & "")
        cmd.Dispose()
    End Function

    Public Function GetLegalID(ByVal con As Global.System.Data.OleDb.OleDbConnection, ByVal DocNum As String, ByVal Sec As String, ByVal Twp As String, ByVal Rge As String, ByVal Lgl As String, ByVal CityID As Integer, ByVal SubId As Integer, ByVal Lot As String, ByVal Block As String, ByVal Notes As String, ByVal dept As Integer) As Integer
        Dim cmd As New Global.System.Data.OleDb.OleDbCommand

        cmd.Connection = con
        ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls below
        ' must stay in the same order as the placeholders.
        cmd.CommandText = "SELECT LegalID FROM Legals WHERE DocID = " & GetDocID(con, DocNum, dept) & " AND Sec = ? AND Twp = ? AND Rge = ? AND Legal = ? AND CityID = " & CityID & " AND SubdivisionID = " & SubId & " AND Lot = ? AND Block = ? AND Notes = ?"
        cmd.Parameters.AddWithValue("@Sec", Sec & "")
        cmd.Parameters.AddWithValue("@Twp", Twp & "")
        cmd.Parameters.AddWithValue("@Rge", Rge & "")
        cmd.Parameters.AddWithValue("@Legal", Lgl & "")
        cmd.Parameters.AddWithValue("@Lot", Lot & "")
        cmd.Parameters.AddWithValue("@Block", Block & "")
        cmd.Parameters.AddWithValue("@Notes", Notes & "")
        GetLegalID = Val(cmd.ExecuteScalar & "")
        cmd.Dispose()
    End Function

    ''' <summary>
    ''' Every match is replaced, case-sensitive, so "NE SW" becomes "NE4 SW4"; run it only once per
    ''' value, since text already holding "NE4" would become "NE44".
    ''' </summary>
    Public Function FixQtr(ByVal Legal As String) As String
        'fix up 40-acre designations
        FixQtr = Legal
        FixQtr = FixQtr.Replace("NE", "NE4")
        FixQtr = FixQtr.Replace("NW", "NW4")
        FixQtr = FixQtr.Replace("SE", "SE4")
        FixQtr = FixQtr.Replace("SW", "SW4")
    End Function

#End Region

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CurrentDeployment throws when the app was not network deployed, so the assembly version
        ' is used instead.
        If Global.System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            lblVersion.Text = "Version " & Global.System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion.ToString
        Else
            lblVersion.Text = "Version " & Application.ProductVersion
        End If
        LoadSettings()
        LoadFormats()
        LoadImageFormats()
        LoadMode()

        cboMode.Enabled = radData.Checked
        gbData.Enabled = radData.Checked
        txtSrcData.Enabled = radData.Checked
        btnSrcBrowse.Enabled = radData.Checked
        cboImageFormat.Enabled = radImages.Checked
        Label12.Enabled = radImages.Checked

        ' The lookups need a target database, so they are skipped until a name has been entered.
        If txtDestDatabase.Text <> "" Then
            LoadDepartments()
            LoadInstruments()
        End If
        chkImages.Enabled = radImages.Checked


    End Sub

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Convert()
        ' "Done" appears only if mWarning is still False after Convert.
        If Not mWarning Then MessageBox.Show("Done")
    End Sub

    Private Sub chkImages_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If chkImages.Checked Then
            gbImgOpt.Enabled = True
            ' Checking the box selects Copy as the default, so one image option is always chosen
            ' while the group is enabled.
            radCopy.Checked = True
        Else
            ' Unchecking clears all three options, so no image mode stays selected while the group
            ' is disabled.
            gbImgOpt.Enabled = False
            radCopy.Checked = False
            radCopySkip.Checked = False
            radMove.Checked = False
        End If
    End Sub

    Private Sub btnSrcImages_Click(ByVal sender As Object, ByVal e As EventArgs)
        If dlgFolder.ShowDialog = DialogResult.OK Then
            txtSrcImages.Text = dlgFolder.SelectedPath
        End If
    End Sub

    Private Sub btnSrcBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
        If dlgFolder.ShowDialog = DialogResult.OK Then
            txtSrcData.Text = dlgFolder.SelectedPath
        End If
    End Sub

    Public Sub Convert()
        Dim con As New OdbcConnection()
        Dim conSQL As New OleDbConnection()

        Dim src, dest, db, log As String
        src = txtSrcData.Text
        dest = txtDestSQL.Text
        db = txtDestDatabase.Text
        log = txtLog.Text
        ' Both paths are joined to further text, such as "log.txt" and the text driver's dbq
        ' folder, so each needs a trailing backslash.
        If Not src.EndsWith("\") Then src = src & "\"
        If Not log.EndsWith("\") Then log = log & "\"

        Me.Cursor = Cursors.WaitCursor
        SetFormState(False)
        ' Append mode creates log.txt if it is missing and otherwise adds to the end, so earlier
        ' runs are kept.
        mLogFile = New IO.FileStream(log & "log.txt", IO.FileMode.Append)
        mLogWriter = New IO.StreamWriter(mLogFile)

        WriteLogEntry("Begin conversion [" & Now.ToShortDateString & " " & Now.ToLongTimeString & "]")
        ' The text driver is opened only for data runs, and it is closed under the same check at
        ' the end.
        If radData.Checked Then
            ' connect to the text driver
            con.ConnectionString = "Driver={Microsoft Text-Treiber (*.txt; *.csv)};dbq=" & src
            con.Open()
        End If
        'connect to SQL
        conSQL.ConnectionString = "Provider=SQLOLEDB.1;Persist Security Info=False;Integrated Security=SSPI;Initial Catalog=" & db & ";Data Source=" & dest & ";"
        conSQL.Open()
        'convert documents
        If cboMode.Text = "Documents exist - update records" Then
            mDataMode = "Update"
        Else
            mDataMode = "Insert"
        End If
        If radData.Checked Then
            WriteLogEntry("Converting documents...")
            If cboFormat.Text = "Format 3" Then 'only these have an instrument number
                ConvertInstruments(con, conSQL)
            End If
            ConvertData(con, conSQL)
        End If
        ' convert images
        If radImages.Checked Then
            WriteLogEntry("Converting Images...")
            ' The image format must match one of these texts exactly; any other value converts no
            ' images.
            If cboImageFormat.Text = "DocNumber-PageNumber.tif" Then
                ConvertImages(conSQL)
            ElseIf cboImageFormat.Text = "DocNumber.PageNumber" Then
                ConvertImagesAlt(conSQL)
            End If
        End If

        WriteLogEntry("End conversion [" & Now.ToShortDateString & " " & Now.ToLongTimeString & "]" & Environment.NewLine & Environment.NewLine)
        mLogWriter.Flush()
        mLogWriter.Close()

        UpdateStatus("Conversion complete!", True)
        Me.Cursor = Cursors.Default
        SetFormState(True)
        If radData.Checked Then
            con.Close()
            con.Dispose()
        End If
        conSQL.Close()
        conSQL.Dispose()
    End Sub
End Class
End Namespace
