Imports GALRITIX

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test starts the window as the program does. DestDatabase stays empty, so no lookup
' reaches OleDb, which Mono lacks.
Public Class FrmMainTests
    Implements IDisposable

    Private ReadOnly f As frmMain

    Public Sub New()
        ' Fixing the culture to en-US makes CDate, IsDate and DateValue in AutoFormatDate read
        ' month-first text, so the date assertions hold on any machine.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        ' These settings are written before the form is built, so the values read on start come
        ' from here. The empty Format and AddUpdateMode leave both boxes on their blank first row.
        Global.My.Settings.DestDatabase = ""
        Global.My.Settings.ConvertDataMode = True
        Global.My.Settings.ConvertImagesMode = False
        Global.My.Settings.SourceData = "/data"
        Global.My.Settings.ImagePath = "/images"
        Global.My.Settings.Format = ""
        Global.My.Settings.AddUpdateMode = ""
        f = New frmMain()
        f.Show()
    End Sub

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own window and closes it
    ''' here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub StartShowsVersionAndLists()
        Assert.StartsWith("Version ", f.lblVersion.Text)
        ' Twelve is the blank row plus Format 1 to Format 11. The image list has no blank row, so
        ' it holds 2. The mode list holds the blank row plus 2 modes.
        Assert.Equal(12, f.cboFormat.Items.Count)
        Assert.Equal(2, f.cboImageFormat.Items.Count)
        Assert.Equal(3, f.cboMode.Items.Count)
        Assert.True(f.radData.Checked)
        Assert.Equal("/data", f.txtSrcData.Text)
        Assert.False(f.chkImages.Enabled)
    End Sub

    <Fact>
    Public Sub ModeSwitches()
        ' Checking radImages unchecks radData. radData's Else branch then blanks txtSrcData, and
        ' radImages' branch restores ImagePath.
        f.radImages.Checked = True
        Assert.False(f.radData.Checked)
        Assert.False(f.gbData.Enabled)
        Assert.Equal("", f.txtSrcData.Text)
        Assert.Equal("/images", f.txtSrcImages.Text)
        Assert.True(f.gbImgOpt.Enabled)
        Assert.True(f.radCopy.Checked)
        Assert.True(f.chkImages.Enabled)

        f.chkImages.Checked = True
        f.radMove.Checked = True
        f.chkImages.Checked = False
        Assert.False(f.gbImgOpt.Enabled)
        Assert.False(f.radMove.Checked Or f.radCopy.Checked Or f.radCopySkip.Checked)

        ' Going back to data mode runs radImages' Else branch, which clears the image path and
        ' radCopy. It also runs radData's branch, which reloads SourceData.
        f.radData.Checked = True
        Assert.True(f.gbData.Enabled)
        Assert.Equal("/data", f.txtSrcData.Text)
        Assert.Equal("", f.txtSrcImages.Text)
        Assert.False(f.radCopy.Checked)
        Assert.False(f.chkImages.Enabled)
    End Sub

    <Fact>
    Public Sub FormatRules()
        f.cboInstruments.Text = "Deed"
        f.txtDate.Text = "01/02/2020"
        ' "Format 3" clears instrument, date and notes whatever they held before, so the values
        ' set just above must be gone.
        f.cboFormat.Text = "Format 3"
        Assert.False(f.grpOther.Enabled)
        Assert.Equal("", f.cboInstruments.Text)
        Assert.Equal("", f.txtDate.Text)
        Assert.False(f.cboMode.Enabled)

        f.txtNotes.Text = "note"
        f.cboFormat.Text = "Format 2"
        Assert.True(f.grpOther.Enabled)
        Assert.False(f.txtNotes.Enabled)
        Assert.Equal("", f.txtNotes.Text)

        ' Format 11 touches only cboMode, so txtNotes stays disabled from the Format 2 step.
        f.cboFormat.Text = "Format 11"
        Assert.True(f.cboMode.Enabled)
        Assert.False(f.txtNotes.Enabled)

        ' "Format 1" falls to Case Else, which turns notes back on and locks the mode box.
        f.cboFormat.Text = "Format 1"
        Assert.True(f.txtNotes.Enabled)
        Assert.False(f.cboMode.Enabled)
    End Sub

    <Fact>
    Public Sub DottedImageFormatTurnsSplitOff()
        f.chkSplit.Checked = True
        ' Setting Text on the bound box selects the matching row, which raises
        ' SelectedIndexChanged.
        f.cboImageFormat.Text = "DocNumber.PageNumber"
        Assert.False(f.chkSplit.Checked)
        Assert.False(f.chkSplit.Enabled)
        f.cboImageFormat.Text = "DocNumber-PageNumber.tif"
        Assert.True(f.chkSplit.Enabled)
    End Sub

    <Fact>
    Public Sub AutoFormatDateForms()
        Assert.Equal("", f.AutoFormatDate(""))
        Assert.Equal(Now.ToString("MM/dd/yyyy"), f.AutoFormatDate("t"))
        Assert.Equal(Now.AddDays(-1).ToString("MM/dd/yyyy"), f.AutoFormatDate("YESTERDAY"))
        Assert.Equal(Now.AddDays(3 - Now.DayOfWeek).ToString("MM/dd/yyyy"), f.AutoFormatDate("Wed"))
        Assert.Equal("01/05/2008", f.AutoFormatDate("1/5/2008"))
        ' "1220" becomes "12/20/ " plus the current year. The test expects IsDate to accept that
        ' text despite the space Str adds.
        Assert.Equal("12/20/" & Year(Today), f.AutoFormatDate("1220"))
        ' "122008" becomes "12/20/08", and the en-US two-digit year rule gives 2008.
        Assert.Equal("12/20/2008", f.AutoFormatDate("122008"))
        Assert.Equal("12/20/2008", f.AutoFormatDate("12202008"))
        ' A rejected date never assigns the function's result, so it returns Nothing. For
        ' "13/45/2008" CDate fails, and "soon" has four letters, giving "so/on/ " plus the year.
        Assert.Null(f.AutoFormatDate("13/45/2008"))
        Assert.Null(f.AutoFormatDate("soon"))
    End Sub

    <Fact>
    Public Sub FixQtrNumbersEachQuarter()
        Assert.Equal("NE4 NW4 SE4 SW4 of 12", f.FixQtr("NE NW SE SW of 12"))
    End Sub

    <Fact>
    Public Sub GetInstrumentIDFromTable()
        Dim dt As New DataTable
        dt.Columns.Add("InstrumentID")
        dt.Columns.Add("Name")
        dt.Rows.Add(DBNull.Value, "")
        dt.Rows.Add(7, "Deed")
        Assert.Equal(7, f.GetInstrumentID(dt, "DEED"))
        Assert.Equal(0, f.GetInstrumentID(dt, "Mortgage"))
        Assert.Equal(0, f.GetInstrumentID(dt, ""))
    End Sub

    <Fact>
    Public Sub LoadSettingsRestoresSavedValues()
        Global.My.Settings.DestServer = "localhost"
        Global.My.Settings.DestDatabase = "Records"
        Global.My.Settings.LogPath = "/logs"
        Global.My.Settings.Format = "Format 2"
        Global.My.Settings.FileName = "docs.txt"
        Global.My.Settings.Department = "Recorder"
        Global.My.Settings.Instrument = "Deed"
        Global.My.Settings.DefaultDate = "01/02/2020"
        Global.My.Settings.DefaultNotes = "batch 4"
        ' LoadSettings sets cboFormat before txtNotes. The Format 2 handler clears the notes box,
        ' and the saved notes are then written over it, so "batch 4" survives.
        f.LoadSettings()
        Assert.Equal("localhost", f.txtDestSQL.Text)
        Assert.Equal("Records", f.txtDestDatabase.Text)
        Assert.Equal("/logs", f.txtLog.Text)
        Assert.Equal("Format 2", f.cboFormat.Text)
        Assert.Equal("docs.txt", f.txtSrcFile.Text)
        Assert.Equal("Recorder", f.cboDepartments.Text)
        Assert.Equal("Deed", f.cboInstruments.Text)
        Assert.Equal("01/02/2020", f.txtDate.Text)
        Assert.Equal("batch 4", f.txtNotes.Text)
        Assert.True(f.radData.Checked)
    End Sub
End Class
