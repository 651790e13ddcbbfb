Imports System.Data

''' <summary>
''' Calls frmACShowroom helpers directly on a form that is never shown, and checks the About dialog.
''' </summary>
Public Class RulesTests
    Inherits FormTestBase

    <Fact>
    Public Sub AboutShowsCaptionProductAndVersion()
        StartForm()
        Using dlg As New DialogAnswers("OK")
            frm.mnAbout.PerformClick()
            ' The About form is found among the modal forms that DialogAnswers recorded.
            Dim frmAbout As frmACShowroom_About = dlg.Forms.OfType(Of frmACShowroom_About).Single()
            Dim asmApp As Reflection.AssemblyName = GetType(frmACShowroom).Assembly.GetName()
            Assert.Equal("Informazioni su ACShowroomView", frmAbout.Text)
            Assert.Equal("ACShowroomView", frmAbout.LabelProductName.Text)
            ' The expected version text is built from the assembly's version.
            Assert.Equal("Versione " & asmApp.Version.ToString, frmAbout.LabelVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub JsonBecomesFlatCodeValueRows()
        Dim strJson As String = Path.Combine(strTemp, "ui.json")
        File.WriteAllText(strJson, "{" & vbCrLf & """name"": ""GT3"", ""description"": ""Fast, light<br>car"", ""specs"": {""bhp"": ""500""}}")
        Dim dtt As DataTable = Nothing
        Dim frmRules As New frmACShowroom

        Assert.True(frmRules.ConvertJsonToDtt(strJson, dtt))
        ' The rows are flat code/value pairs: text after a comma inside a value is not kept, and a
        ' nested object gives its first key as the value.
        Assert.Equal({"name=GT3", "description=Fast", "specs=bhp"}, dtt.Rows.Cast(Of DataRow).Select(Function(r) r("code").ToString & "=" & r("value").ToString))
        ' A lone pair with no braces still parses, and <br> becomes CRLF.
        File.WriteAllText(strJson, """description"": ""one<br>two""")
        frmRules.ConvertJsonToDtt(strJson, dtt)
        Assert.Equal("one" & vbCrLf & "two", dtt.Rows(0)("value"))

        ' A missing file returns False and leaves an empty table that still has its code and value
        ' columns.
        Assert.False(frmRules.ConvertJsonToDtt(strJson & ".missing", dtt))
        Assert.Equal(0, dtt.Rows.Count)
        Assert.Equal(2, dtt.Columns.Count)
    End Sub

    <Fact>
    Public Sub GetValueTakesLastNonBlankValueElseDefault()
        Dim dtt As New DataTable
        dtt.Columns.Add("code") : dtt.Columns.Add("value")
        ' Duplicate keys: the later blank value is passed over and the earlier one is trimmed.
        dtt.Rows.Add("name", " GT3 ") : dtt.Rows.Add("name", "") : dtt.Rows.Add("it's", "quoted")
        Dim frmRules As New frmACShowroom

        Assert.Equal("GT3", frmRules.GetValueDtt(dtt, "name", "folder"))
        Assert.Equal("quoted", frmRules.GetValueDtt(dtt, "it's"))
        Assert.Equal("folder", frmRules.GetValueDtt(dtt, "brand", "folder"))
        ' Without a default, a missing key gives an empty string.
        Assert.Equal("", frmRules.GetValueDtt(dtt, "brand"))
    End Sub

End Class
