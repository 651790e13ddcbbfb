Imports System.Data

''' <summary>
''' xUnit builds a new instance of this class for every test, so each test gets its own
''' Configurations bound to a private temp path, and Dispose removes that file afterwards.
''' </summary>
Public Class ConfigurationsTests
    Implements IDisposable

    Private ReadOnly strFile As String = Path.GetTempFileName()

    Public Sub New()
        ' GetTempFileName creates an empty file; deleting it at once lets every test start with no
        ' settings file on disk, which the load-without-file test relies on.
        File.Delete(strFile)
        clOpt = New modMain.Configurations()
        clOpt.strFileCFG = strFile
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(strFile)
    End Sub

    <Fact>
    Public Sub SetUpdatesExistingOptionOrAddsNewOne()
        clOpt.PrefValues("Width") = "800"
        ' Setting the same key again must update the existing Preferences row, not add a second
        ' one, hence the row count of 1 below; ConfigValues keeps its own entry for the same key.
        clOpt.PrefValues("Width") = "900"
        clOpt.ConfigValues("Width") = "1"
        Assert.Equal("900", clOpt.PrefValues("Width"))
        Assert.Equal(1, clOpt.dsConfig.Tables("Preferences").Rows.Count)
        ' The default indexer takes a table name and a key, so this reads the Configurations table
        ' directly.
        Assert.Equal("1", clOpt("Configurations", "Width"))
        ' A key never set reads back as an empty string, not Nothing.
        Assert.Equal("", clOpt.PrefValues("Height"))
        ' Using a value with an apostrophe as both key and value checks that lookups by key cope
        ' with quote characters.
        Assert.Equal("O'Neil", SetAndGet("O'Neil"))
    End Sub

    Private Function SetAndGet(ByVal strName As String) As String
        clOpt.ConfigValues(strName) = strName
        Return clOpt.ConfigValues(strName)
    End Function

    <Fact>
    Public Sub WriteThenLoadRoundTripsAndKeepsOptionsTheFileLacks()
        clOpt.PrefValues("Windows_Width") = "1000"
        clOpt.ConfigValues("PathAC") = "/games/ac"
        clOpt.WriteCfg()

        clOpt = New modMain.Configurations()
        clOpt.strFileCFG = strFile
        ' Values set before LoadCfg act as defaults: a key the file has is overwritten (829
        ' becomes 1000), while a key the file lacks keeps its value (617).
        clOpt.PrefValues("Windows_Width") = "829"
        clOpt.PrefValues("Windows_Height") = "617"
        clOpt.LoadCfg()

        Assert.Equal("1000", clOpt.PrefValues("Windows_Width"))
        Assert.Equal("617", clOpt.PrefValues("Windows_Height"))
        Assert.Equal("/games/ac", clOpt.ConfigValues("PathAC"))
    End Sub

    <Fact>
    Public Sub LoadWithoutFileKeepsValuesSilently()
        clOpt.PrefValues("ShowCarDetails") = "YES"
        clOpt.LoadCfg()
        Assert.Equal("YES", clOpt.PrefValues("ShowCarDetails"))
    End Sub

    <Fact>
    Public Sub BooleanStringsRoundTrip()
        Assert.True(CStringToBoolean(CBooleanToString(True)))
        Assert.False(CStringToBoolean(CBooleanToString(False)))
        ' Several affirmative spellings in mixed case read as True.
        For Each strValue In {"yes", "Y", "s", "Si", "TRUE"}
            Assert.True(CStringToBoolean(strValue), strValue)
        Next
        ' Numeric 1, empty, no and false all read as False.
        For Each strValue In {"1", "", "no", "false"}
            Assert.False(CStringToBoolean(strValue), strValue)
        Next
    End Sub

End Class
