Imports DaldaRix

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Parallel runs are off for the assembly, so these tests and DaldaRixTests never touch the shared
''' Settings.txt at once; each test drives Form1 through its buttons.
''' </summary>
Public Class Form1Tests

    Private ReadOnly _sRoot As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Private Function NewForm() As Form1
        Dim form As New Form1
        ' The folder is set after Show, since a shown form's txtRoot already holds the saved
        ' MXEXPORTROOT, as the exit test checks.
        form.Show()
        form.txtRoot.Text = _sRoot
        Return form
    End Function

    Private Sub WriteJob(ByVal sRelative As String, ParamArray points() As String)
        Dim sFile As String = Path.Combine(_sRoot, sRelative)
        Directory.CreateDirectory(Path.GetDirectoryName(sFile))
        File.WriteAllText(sFile, "<JOBFile><Reductions>" & String.Join("", points) & "</Reductions></JOBFile>")
    End Sub

    Friend Shared Function Point(ByVal sCode As String, ByVal sNorth As String, ByVal sEast As String, ByVal sLevel As String) As String
        ' sLevel is raw XML put inside Grid: "" leaves out Elevation and "<Elevation/>" gives an
        ' empty one, and both become -999 in the output.
        Return "<Point><Name>p</Name><Code>" & sCode & "</Code><Grid><North>" & sNorth & "</North><East>" & sEast & "</East>" & sLevel & "</Grid></Point>"
    End Function

    <Fact>
    Public Sub SearchNowShowsTheJobByItsRelativePath()
        Dim form As Form1 = NewForm()
        form.btnSearch.PerformClick()
        Assert.Equal("<None>", form.txtFile.Text)

        ' A job with no points is enough for the search, which reports the path relative to the
        ' export folder.
        WriteJob(Path.Combine("sub", "deep.jxl"))
        form.btnSearch.PerformClick()
        Assert.Equal(Path.Combine("sub", "deep.jxl"), form.txtFile.Text)

        ' A file in the folder itself wins over one in a subfolder.
        WriteJob("top.jxl")
        form.btnSearch.PerformClick()
        Assert.Equal("top.jxl", form.txtFile.Text)

        ' A trailing separator on the export folder cuts nothing off the name.
        form.txtRoot.Text = _sRoot & Path.DirectorySeparatorChar
        form.btnSearch.PerformClick()
        Assert.Equal("top.jxl", form.txtFile.Text)

        ' A folder that does not exist gives "<None>" rather than an error.
        form.txtRoot.Text = Path.Combine(_sRoot, "missing")
        form.btnSearch.PerformClick()
        Assert.Equal("<None>", form.txtFile.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub HideSearchesOnTimer1UntilAJobAppears()
        Dim form As Form1 = NewForm()
        ' A short interval lets each 500 ms pump cover several ticks.
        form.Timer1.Interval = 50
        form.btnHide.PerformClick()
        Assert.False(form.Visible)
        Assert.True(form.Timer1.Enabled)

        ' With no job yet, each tick finds nothing, so the form stays hidden and the timer keeps
        ' running.
        Pump(500)
        Assert.False(form.Visible)
        Assert.True(form.Timer1.Enabled)

        WriteJob("job.jxl")
        Pump(500)
        Assert.True(form.Visible)
        Assert.False(form.Timer1.Enabled)
        Assert.Equal("job.jxl", form.txtFile.Text)
        form.Dispose()
    End Sub

    ''' <summary>
    ''' DoEvents handles waiting messages, so Timer1's ticks run on this thread while the test
    ''' waits; Sleep keeps the loop from spinning.
    ''' </summary>
    Private Shared Sub Pump(ByVal iMilliseconds As Integer)
        Dim stopAt As DateTime = DateTime.Now.AddMilliseconds(iMilliseconds)
        While DateTime.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub ExitSavesTheExportFolderForTheNextStart()
        ' Exit writes the folder to the real Settings.txt, so the old value is put back at the
        ' end.
        Dim sSaved As String = pelritoUtils.GetConfigSetting("MXEXPORTROOT")
        Dim form As Form1 = NewForm()
        form.btnExit.PerformClick()
        Assert.False(form.Visible)

        Dim nextForm As New Form1
        nextForm.Show()
        Assert.Equal(_sRoot, nextForm.txtRoot.Text)
        Assert.True(Directory.Exists(pelritoUtils.GetMyDaldarixFolder()))
        nextForm.Dispose()
        pelritoUtils.SetConfigSetting("MXEXPORTROOT", sSaved)
    End Sub

    <Fact>
    Public Sub ConvertNowWritesTheINPAndKeepsTheJobAsBakjxl()
        WriteJob(Path.Combine("sub", "job.jxl"),
                 Point("KERB", "200.5", "100.25", "<Elevation>10.1</Elevation>"),
                 Point("KERB", "201", "101", "<Elevation>10.2346</Elevation>"),
                 Point("tree", "202", "102", "<Elevation/>"),
                 Point("KERB", "203", "103", "<Elevation>11</Elevation>"))
        Dim form As Form1 = NewForm()
        form.btnSearch.PerformClick()
        form.btnGo.PerformClick()

        ' Codes KERB, tree, KERB give three strings, since only consecutive equal codes share one;
        ' each string ends with two zeros and its last level, where 10.2346 rounds to 10.235, and
        ' the empty tree level becomes -999.
        Assert.Equal(New String() {"MOSS", "GENIO job", "001FORMAT(3F14.3)", "003,ORDR,4=1,1,2,3",
                                   "080,KERB",
                                   "       100.250       200.500        10.100",
                                   "       101.000       201.000        10.235",
                                   "         0.000         0.000        10.235",
                                   "080,TREE",
                                   "       102.000       202.000      -999.000",
                                   "         0.000         0.000      -999.000",
                                   "080,KERB",
                                   "       103.000       203.000        11.000",
                                   "         0.000         0.000        11.000",
                                   "999", "FINISH"},
                     File.ReadAllLines(Path.Combine(_sRoot, "sub", "job.INP")))
        Assert.True(File.Exists(Path.Combine(_sRoot, "sub", "job.bakjxl")))
        Assert.False(File.Exists(Path.Combine(_sRoot, "sub", "job.jxl")))
        Assert.Equal("<Done>", form.txtFile.Text)

        ' The job is now job.bakjxl, so the search finds none and Go writes nothing; only the INP
        ' and the backup remain.
        form.btnSearch.PerformClick()
        form.btnGo.PerformClick()
        Assert.Equal(2, Directory.GetFiles(_sRoot, "*", SearchOption.AllDirectories).Length)
        Assert.Equal("<None>", form.txtFile.Text)
        form.Dispose()
    End Sub

End Class
