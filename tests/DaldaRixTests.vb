Imports DaldaRix

''' <summary>
''' Each test works in its own folder under the temp path, except the settings test, which uses the
''' real Settings.txt in the Daldarix folder.
''' </summary>
Public Class DaldaRixTests

    Private ReadOnly _sTemp As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    <Fact>
    Public Sub SetConfigSettingReplacesItsOwnLineAndKeepsTheOthers()
        ' Settings.txt is the user's real file, so the current value is kept and written back at
        ' the end.
        Dim sSaved As String = pelritoUtils.GetConfigSetting("MXEXPORTROOT")
        Directory.CreateDirectory(pelritoUtils.GetMyDaldarixFolder())

        pelritoUtils.SetConfigSetting("MXEXPORTROOT", "first")
        ' Only the match on the name plus '=' keeps this longer name's line when MXEXPORTROOT is
        ' set again.
        pelritoUtils.SetConfigSetting("MXEXPORTROOTTEST", "other")
        pelritoUtils.SetConfigSetting("MXEXPORTROOT", "second")
        Assert.Equal("second", pelritoUtils.GetConfigSetting("MXEXPORTROOT"))
        Assert.Equal("other", pelritoUtils.GetConfigSetting("MXEXPORTROOTTEST"))
        Assert.Equal("", pelritoUtils.GetConfigSetting("NEVERSET"))
        pelritoUtils.SetConfigSetting("MXEXPORTROOT", sSaved)
    End Sub

    <Fact>
    Public Sub RenameFileReplacesAnEarlierBackup()
        Dim sFrom As String = Path.Combine(_sTemp, "job.jxl")
        Dim sTo As String = Path.Combine(_sTemp, "job.bakjxl")
        File.WriteAllText(sFrom, "new")
        File.WriteAllText(sTo, "old")

        pelritoUtils.RenameFile(sFrom, sTo)
        Assert.Equal(New String() {sTo}, Directory.GetFiles(_sTemp))
        Assert.Equal("new", File.ReadAllText(sTo))
    End Sub

    <Fact>
    Public Sub GoConvertToINPCutsTheLabelAndWritesANullLevelForAnAbsentElevation()
        Dim sSource As String = Path.Combine(_sTemp, "fence.jxl")
        ' Passing "" as the level leaves out Elevation, so the exporter writes -999.
        File.WriteAllText(sSource, "<JOBFile><Reductions>" & Form1Tests.Point("fence line", "2.5", "1", "") & "</Reductions></JOBFile>")

        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' German culture uses a comma as its decimal mark, so the expected '.' shows the exporter
        ' formats with the invariant culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Call New pelritoExporter().GoConvertToINP(sSource, Path.Combine(_sTemp, "fence.INP"))
        Threading.Thread.CurrentThread.CurrentCulture = culture
        ' Skip(4) passes the header; "fence line" is cut to four characters and upper-cased, and
        ' East comes before North.
        Assert.Equal(New String() {"080,FENC",
                                   "         1.000         2.500      -999.000",
                                   "         0.000         0.000      -999.000"},
                     File.ReadAllLines(Path.Combine(_sTemp, "fence.INP")).Skip(4).Take(3))
    End Sub

End Class
