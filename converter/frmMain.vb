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
    Friend WithEvents lblImageFormat As System.Windows.Forms.Label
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

    Dim conPage As OleDbConnection
    Dim cmdPage As OleDbCommand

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
    Private Sub txtDestDatabase_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDestDatabase.Leave
        ' A failure here is ignored, so leaving the field with a bad database name keeps the old
        ' lists and shows no error.
        Try
            LoadDepartments()
            LoadInstruments()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtDestDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDestDatabase.TextChanged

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
        lblImageFormat.Enabled = radImages.Checked

        ' The lookups need a target database, so they are skipped until a name has been entered.
        If txtDestDatabase.Text <> "" Then
            LoadDepartments()
            LoadInstruments()
        End If
        chkImages.Enabled = radImages.Checked


    End Sub

    Private Sub btnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        Convert()
        ' "Done" appears only if mWarning is still False after Convert.
        If Not mWarning Then MessageBox.Show("Done")
    End Sub

    Private Sub chkImages_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkImages.CheckedChanged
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

    Private Sub btnSrcImages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSrcImages.Click
        If dlgFolder.ShowDialog = DialogResult.OK Then
            txtSrcImages.Text = dlgFolder.SelectedPath
        End If
    End Sub

    Private Sub btnSrcBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSrcBrowse.Click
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
        Try
            ' Append mode creates log.txt if it is missing and otherwise adds to the end, so earlier
            ' runs are kept.
            mLogFile = New IO.FileStream(log & "log.txt", IO.FileMode.Append)
            mLogWriter = New IO.StreamWriter(mLogFile)

            ' Each run starts without warnings.
            mWarning = False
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
            UpdateStatus("Conversion complete!", True)
        Finally
            ' A failed run, even one whose log.txt could not be opened, also frees the log and both
            ' connections and gives the window back; its error still reaches the caller.
            If mLogWriter IsNot Nothing Then mLogWriter.Close()
            Me.Cursor = Cursors.Default
            SetFormState(True)
            If radData.Checked Then
                con.Close()
                con.Dispose()
            End If
            conSQL.Close()
            conSQL.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the text can stand inside a quoted SQL literal.
    ''' </summary>
    Public Function SqlSafe(ByVal sText As String) As String
        SqlSafe = (sText & "").Replace("'", "''")
    End Function

    Public Function GetDocID(ByVal con As Global.System.Data.OleDb.OleDbConnection, ByVal DocNum As String, ByVal dept As Integer) As Integer
        Dim cmd As New Global.System.Data.OleDb.OleDbCommand

        cmd.Connection = con
        cmd.CommandText = "SELECT DocID FROM Documents WHERE DocNumber = ? AND DepartmentID = ?"
        cmd.Parameters.AddWithValue("@DocNumber", DocNum & "")
        cmd.Parameters.AddWithValue("@DepartmentID", dept)
        GetDocID = Val(cmd.ExecuteScalar & "")
        cmd.Dispose()
    End Function

    Private Function GetDepartmentID(ByVal con As Global.System.Data.OleDb.OleDbConnection, ByVal dept As String) As Integer
        Dim cmd As New Global.System.Data.OleDb.OleDbCommand

        cmd.Connection = con
        cmd.CommandText = "SELECT DepartmentID FROM Departments WHERE [Name] = ?"
        cmd.Parameters.AddWithValue("@Name", dept & "")
        GetDepartmentID = Val(cmd.ExecuteScalar & "")
        cmd.Dispose()
    End Function

    Public Sub LoadDepartments()
        LoadLookup(cboDepartments, "Departments", "DepartmentID")
    End Sub

    Public Sub LoadInstruments()
        LoadLookup(cboInstruments, "Instruments", "InstrumentID")
    End Sub

    ''' <summary>
    ''' Fills a lookup box with the IDs and names of a table of the destination database.
    ''' </summary>
    Private Sub LoadLookup(ByVal cbo As ComboBox, ByVal sTable As String, ByVal sIDColumn As String)
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim sText As String = cbo.Text

        conPage = New OleDbConnection("Provider=SQLOLEDB.1;Persist Security Info=False;Integrated Security=SSPI;Initial Catalog=" & txtDestDatabase.Text & ";Data Source=" & txtDestSQL.Text & ";")
        conPage.Open()
        Dim da As New OleDbDataAdapter("SELECT " & sIDColumn & ", [Name] FROM " & sTable & " ORDER BY [Name]", conPage)
        da.Fill(dt)
        da.Dispose()
        conPage.Close()
        conPage.Dispose()

        ' The blank first row, as in LoadMode, lets the box show no choice; it has no ID, so
        ' GetInstrumentID gives 0 for it.
        dr = dt.NewRow
        dr.Item("Name") = ""
        dt.Rows.InsertAt(dr, 0)

        cbo.DataSource = dt
        cbo.DisplayMember = "Name"
        cbo.ValueMember = sIDColumn
        ' Set after DataSource so the text shown before can select its row.
        cbo.Text = sText
    End Sub

    ''' <summary>
    ''' Locks the controls that start a run or change its target while a conversion runs.
    ''' </summary>
    Public Sub SetFormState(ByVal bEnabled As Boolean)
        btnConvert.Enabled = bEnabled
        linkSaveSettings.Enabled = bEnabled
        radData.Enabled = bEnabled
        radImages.Enabled = bEnabled
        txtDestSQL.Enabled = bEnabled
        txtDestDatabase.Enabled = bEnabled
        txtLog.Enabled = bEnabled
        btnLogBrowse.Enabled = bEnabled
        Me.Refresh()
    End Sub

    Public Sub WriteLogEntry(ByVal sEntry As String)
        mLogWriter.WriteLine(sEntry)
    End Sub

    Public Sub UpdateStatus(ByVal sStatus As String, ByVal bRefresh As Boolean)
        lblStatus.Text = sStatus
        ' A run keeps the window busy, so the label is repainted at once when asked.
        If bRefresh Then lblStatus.Refresh()
    End Sub

    ''' <summary>
    ''' Adds each instrument code of the source file that the database lacks, named by the
    ''' Instrument column (or by its code when that is empty).
    ''' </summary>
    Public Sub ConvertInstruments(ByVal con As OdbcConnection, ByVal conSQL As OleDbConnection)
        Dim cmd As New OdbcCommand("SELECT DISTINCT InstrumentCode, Instrument FROM [" & txtSrcFile.Text & "]", con)
        Dim rdr As OdbcDataReader = cmd.ExecuteReader()
        Dim cmdSQL As OleDbCommand
        Dim sCode, sName As String

        Do While rdr.Read()
            sCode = Trim(rdr!InstrumentCode & "")
            sName = Trim(rdr!Instrument & "")
            If sName = "" Then sName = sCode
            If sCode <> "" AndAlso GetInstrumentID(conSQL, sCode) = 0 Then
                cmdSQL = New OleDbCommand("INSERT INTO Instruments (Code, [Name]) VALUES (?, ?)", conSQL)
                cmdSQL.Parameters.AddWithValue("@Code", sCode)
                cmdSQL.Parameters.AddWithValue("@Name", sName)
                cmdSQL.ExecuteNonQuery()
                cmdSQL.Dispose()
                WriteLogEntry("Added instrument " & sCode & " (" & sName & ")")
            End If
        Loop
        rdr.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the source file one document line a row. Format 3 rows carry their own department,
    ''' instrument, date and notes, Format 2 rows their own notes; the rest comes from the form.
    ''' A document already there is updated in the update mode and skipped otherwise; its parties
    ''' and legals are added once.
    ''' </summary>
    Public Sub ConvertData(ByVal con As OdbcConnection, ByVal conSQL As OleDbConnection)
        Dim cmd As New OdbcCommand("SELECT * FROM [" & txtSrcFile.Text & "]", con)
        Dim rdr As OdbcDataReader = cmd.ExecuteReader()
        Dim cmdSQL As OleDbCommand
        ' The documents met in this run and their IDs: 0 for those skipped.
        Dim docs As New Dictionary(Of String, Integer)
        Dim iFormDept As Integer = GetDepartmentID(conSQL, cboDepartments.Text)
        Dim iFormInst As Integer = GetInstrumentIDByName(conSQL, cboInstruments.Text)
        Dim sDocNum, sKey, sRawDate, sDate, sNotes, sParty, sLegal As String
        Dim iDept, iInst, iDocID, iRow As Integer

        Do While rdr.Read()
            iRow += 1
            sDocNum = Trim(rdr!DocNumber & "")
            Try
                If cboFormat.Text = "Format 3" Then
                    iDept = GetDepartmentID(conSQL, Trim(rdr!Department & ""))
                    iInst = GetInstrumentID(conSQL, Trim(rdr!InstrumentCode & ""))
                    sRawDate = Trim(rdr!DocDate & "")
                    sNotes = Trim(rdr!Notes & "")
                Else
                    iDept = iFormDept
                    iInst = iFormInst
                    sRawDate = txtDate.Text
                    If cboFormat.Text = "Format 2" Then sNotes = Trim(rdr!Notes & "") Else sNotes = txtNotes.Text
                End If
                sDate = AutoFormatDate(sRawDate)
                sKey = iDept & "|" & sDocNum
                UpdateStatus("Document " & sDocNum, True)

                If sDocNum = "" Or iDept = 0 Then
                    WriteLogEntry("Row " & iRow & ": no document number or unknown department - skipped")
                    mWarning = True
                ElseIf Not docs.ContainsKey(sKey) Then
                    iDocID = GetDocID(conSQL, sDocNum, iDept)
                    If iDocID <> 0 And mDataMode <> "Update" Then
                        WriteLogEntry("Document " & sDocNum & " already exists - skipped")
                        mWarning = True
                        docs.Add(sKey, 0)
                    Else
                        If sRawDate <> "" And sDate = "" Then
                            WriteLogEntry("Document " & sDocNum & ": date """ & sRawDate & """ can't be read - left empty")
                            mWarning = True
                        End If
                        cmdSQL = New OleDbCommand
                        cmdSQL.Connection = conSQL
                        If iDocID = 0 Then
                            cmdSQL.CommandText = "INSERT INTO Documents (InstrumentID, DocDate, Notes, Workstation, DocNumber, DepartmentID) VALUES (?, ?, ?, ?, ?, ?)"
                        Else
                            cmdSQL.CommandText = "UPDATE Documents SET InstrumentID = ?, DocDate = ?, Notes = ?, Workstation = ? WHERE DocNumber = ? AND DepartmentID = ?"
                        End If
                        cmdSQL.Parameters.Add("@InstrumentID", OleDbType.Integer).Value = If(iInst = 0, DBNull.Value, CObj(iInst))
                        cmdSQL.Parameters.Add("@DocDate", OleDbType.DBTimeStamp).Value = If(sDate = "", DBNull.Value, CObj(CDate(sDate)))
                        cmdSQL.Parameters.AddWithValue("@Notes", sNotes & "")
                        cmdSQL.Parameters.AddWithValue("@Workstation", GetMachineName())
                        cmdSQL.Parameters.AddWithValue("@DocNumber", sDocNum)
                        cmdSQL.Parameters.AddWithValue("@DepartmentID", iDept)
                        cmdSQL.ExecuteNonQuery()
                        cmdSQL.Dispose()
                        If iDocID = 0 Then iDocID = GetDocID(conSQL, sDocNum, iDept)
                        docs.Add(sKey, iDocID)
                    End If
                End If

                If docs.ContainsKey(sKey) AndAlso docs(sKey) <> 0 Then
                    iDocID = docs(sKey)
                    sParty = Trim(rdr!PartyName & "")
                    If sParty <> "" AndAlso GetPartyID(conSQL, sDocNum, sParty, rdr!PartyType & "", rdr!SortOrder & "", iDept) = 0 Then
                        cmdSQL = New OleDbCommand("INSERT INTO Parties (DocID, PartyName, PartyType, SortOrder) VALUES (?, ?, ?, ?)", conSQL)
                        cmdSQL.Parameters.AddWithValue("@DocID", iDocID)
                        cmdSQL.Parameters.AddWithValue("@PartyName", sParty)
                        cmdSQL.Parameters.AddWithValue("@PartyType", CInt(rdr!PartyType))
                        cmdSQL.Parameters.AddWithValue("@SortOrder", CInt(rdr!SortOrder))
                        cmdSQL.ExecuteNonQuery()
                        cmdSQL.Dispose()
                    End If
                    sLegal = FixQtr(Trim(rdr!Legal & ""))
                    If Trim(rdr!Sec & rdr!Twp & rdr!Rge & sLegal & rdr!CityID & rdr!SubdivisionID & rdr!Lot & rdr!Block & rdr!LegalNotes) <> "" AndAlso _
                        GetLegalID(conSQL, sDocNum, Trim(rdr!Sec & ""), Trim(rdr!Twp & ""), Trim(rdr!Rge & ""), sLegal, Val(rdr!CityID & ""), Val(rdr!SubdivisionID & ""), Trim(rdr!Lot & ""), Trim(rdr!Block & ""), Trim(rdr!LegalNotes & ""), iDept) = 0 Then
                        cmdSQL = New OleDbCommand("INSERT INTO Legals (DocID, Sec, Twp, Rge, Legal, CityID, SubdivisionID, Lot, Block, Notes) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", conSQL)
                        cmdSQL.Parameters.AddWithValue("@DocID", iDocID)
                        cmdSQL.Parameters.AddWithValue("@Sec", Trim(rdr!Sec & ""))
                        cmdSQL.Parameters.AddWithValue("@Twp", Trim(rdr!Twp & ""))
                        cmdSQL.Parameters.AddWithValue("@Rge", Trim(rdr!Rge & ""))
                        cmdSQL.Parameters.AddWithValue("@Legal", sLegal)
                        cmdSQL.Parameters.AddWithValue("@CityID", CInt(Val(rdr!CityID & "")))
                        cmdSQL.Parameters.AddWithValue("@SubdivisionID", CInt(Val(rdr!SubdivisionID & "")))
                        cmdSQL.Parameters.AddWithValue("@Lot", Trim(rdr!Lot & ""))
                        cmdSQL.Parameters.AddWithValue("@Block", Trim(rdr!Block & ""))
                        cmdSQL.Parameters.AddWithValue("@Notes", Trim(rdr!LegalNotes & ""))
                        cmdSQL.ExecuteNonQuery()
                        cmdSQL.Dispose()
                    End If
                End If
            Catch ex As Exception
                WriteLogEntry("Row " & iRow & " (document " & sDocNum & "): " & ex.Message & " - skipped")
                mWarning = True
            End Try
        Loop
        rdr.Close()
        cmd.Dispose()
        WriteLogEntry(iRow & " rows read, " & docs.Count & " documents")
    End Sub

    ''' <summary>
    ''' Images named DocNumber-PageNumber.tif; with chkSplit each page of a multi-page TIFF is its
    ''' own page, numbered on from the file's page number.
    ''' </summary>
    Public Sub ConvertImages(ByVal conSQL As OleDbConnection)
        Dim iDept As Integer = GetDepartmentID(conSQL, cboDepartments.Text)
        Dim sName As String
        Dim iDash As Integer

        For Each sFile As String In IO.Directory.GetFiles(txtSrcImages.Text, "*.tif")
            sName = IO.Path.GetFileNameWithoutExtension(sFile)
            iDash = InStrRev(sName, "-")
            If iDash > 1 AndAlso IsNumeric(Mid(sName, iDash + 1)) Then
                ConvertImageFile(conSQL, sFile, Strings.Left(sName, iDash - 1), CInt(Mid(sName, iDash + 1)), iDept, chkSplit.Checked)
            Else
                WriteLogEntry("Image " & sFile & ": name is not DocNumber-PageNumber.tif - skipped")
                mWarning = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Images named DocNumber.PageNumber, one page a file.
    ''' </summary>
    Public Sub ConvertImagesAlt(ByVal conSQL As OleDbConnection)
        Dim iDept As Integer = GetDepartmentID(conSQL, cboDepartments.Text)
        Dim sName, sExt As String

        For Each sFile As String In IO.Directory.GetFiles(txtSrcImages.Text)
            sName = IO.Path.GetFileNameWithoutExtension(sFile)
            sExt = Mid(IO.Path.GetExtension(sFile), 2)
            If sName <> "" AndAlso IsNumeric(sExt) Then
                ConvertImageFile(conSQL, sFile, sName, CInt(sExt), iDept, False)
            Else
                WriteLogEntry("Image " & sFile & ": name is not DocNumber.PageNumber - skipped")
                mWarning = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Records the pages of one image file. With chkImages the image is stored with the page:
    ''' Copy replaces one already stored, Copy (skip existing) leaves it, Move also deletes the
    ''' file. Without chkImages only the page rows are recorded.
    ''' </summary>
    Private Sub ConvertImageFile(ByVal conSQL As OleDbConnection, ByVal sFile As String, ByVal sDocNum As String, ByVal iPage As Integer, ByVal dept As Integer, ByVal bSplit As Boolean)
        Dim pages As New List(Of Byte())
        Dim iDocID, iStored As Integer

        Try
            iDocID = GetDocID(conSQL, sDocNum, dept)
            If iDocID = 0 Then
                WriteLogEntry("Image " & sFile & ": document " & sDocNum & " not found - skipped")
                mWarning = True
                Exit Sub
            End If
            UpdateStatus("Document " & sDocNum & " page " & iPage, True)

            pages.Add(IO.File.ReadAllBytes(sFile))
            If bSplit Then
                Using ms As New IO.MemoryStream(pages(0)), img As Image = Image.FromStream(ms)
                    pages.Clear()
                    For i As Integer = 0 To img.GetFrameCount(Imaging.FrameDimension.Page) - 1
                        img.SelectActiveFrame(Imaging.FrameDimension.Page, i)
                        Using msPage As New IO.MemoryStream
                            img.Save(msPage, Imaging.ImageFormat.Tiff)
                            pages.Add(msPage.ToArray)
                        End Using
                    Next
                End Using
            End If

            For i As Integer = 0 To pages.Count - 1
                ' 0: no page row, 1: a row without an image, 2: a row with its image stored.
                cmdPage = New OleDbCommand("SELECT MAX(CASE WHEN [Image] IS NULL THEN 1 ELSE 2 END) FROM Pages WHERE DocID = ? AND PageNumber = ?", conSQL)
                cmdPage.Parameters.AddWithValue("@DocID", iDocID)
                cmdPage.Parameters.AddWithValue("@PageNumber", iPage + i)
                iStored = Val(cmdPage.ExecuteScalar & "")
                cmdPage.Dispose()

                cmdPage = New OleDbCommand
                cmdPage.Connection = conSQL
                If Not chkImages.Checked Then
                    If iStored = 0 Then cmdPage.CommandText = "INSERT INTO Pages (FileName, DocID, PageNumber) VALUES (?, ?, ?)"
                ElseIf radCopySkip.Checked And iStored = 2 Then
                    WriteLogEntry("Image " & sFile & ": page " & (iPage + i) & " of document " & sDocNum & " already stored - left alone")
                ElseIf iStored = 0 Then
                    cmdPage.CommandText = "INSERT INTO Pages (FileName, [Image], DocID, PageNumber) VALUES (?, ?, ?, ?)"
                Else
                    cmdPage.CommandText = "UPDATE Pages SET FileName = ?, [Image] = ? WHERE DocID = ? AND PageNumber = ?"
                End If
                If cmdPage.CommandText <> "" Then
                    cmdPage.Parameters.AddWithValue("@FileName", sFile)
                    If chkImages.Checked Then cmdPage.Parameters.Add("@Image", OleDbType.LongVarBinary).Value = pages(i)
                    cmdPage.Parameters.AddWithValue("@DocID", iDocID)
                    cmdPage.Parameters.AddWithValue("@PageNumber", iPage + i)
                    cmdPage.ExecuteNonQuery()
                End If
                cmdPage.Dispose()
            Next

            If chkImages.Checked And radMove.Checked Then IO.File.Delete(sFile)
        Catch ex As Exception
            WriteLogEntry("Image " & sFile & ": " & ex.Message & " - skipped")
            mWarning = True
        End Try
    End Sub
End Class
End Namespace
