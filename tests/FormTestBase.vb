Imports System.Reflection

''' <summary>
''' Each test gets its own copy of the stand-in game in a temp folder, fresh settings pointing at
''' it, and showroom_start.ini in Documents (HOME, a temp folder in tests/run); all go on Dispose.
''' </summary>
Public MustInherit Class FormTestBase
    Implements IDisposable

    Protected ReadOnly strTemp As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly strGame As String = Path.Combine(strTemp, "game")
    Protected ReadOnly strCfgDir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "/Assetto Corsa/cfg"
    Protected ReadOnly strIni As String = strCfgDir & "/showroom_start.ini"
    Protected frm As frmACShowroom

    Protected Sub New()
        If Not strCfgDir.StartsWith(Path.GetTempPath()) Then Throw New InvalidOperationException("Run the tests by tests/run, which points HOME at a temp folder.")
        Dim strStubs As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs")
        FileIO.FileSystem.CopyDirectory(Path.Combine(strStubs, "game"), strGame)
        Directory.CreateDirectory(strCfgDir)
        File.Copy(Path.Combine(strStubs, "showroom_start.ini"), strIni, True)
        clOpt = New modMain.Configurations()
        clOpt.strFileCFG = Path.Combine(strTemp, "test.cfg")
        clOpt.ConfigValues("PathAC") = strGame
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Close() : frm.Dispose()
        Directory.Delete(strTemp, True)
        Directory.Delete(strCfgDir, True)
    End Sub

    ''' <summary> Shows the main window as the program does and lets its Shown loading run. </summary>
    Protected Sub StartForm()
        frm = New frmACShowroom
        frm.Show()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary> Selects one item as a click does, the others deselected. </summary>
    Protected Sub Choose(ByVal lv As ListView, ByVal strKey As String)
        lv.SelectedItems.Clear()
        lv.Items(strKey).Selected = True
    End Sub

    Protected Function Names(ByVal lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(it) it.Name).OrderBy(Function(s) s).ToArray()
    End Function

    Protected Function Detail(ByVal lv As ListView, ByVal strCaption As String) As String
        Return lv.Items.Cast(Of ListViewItem).Single(Function(it) it.Text = strCaption).SubItems(1).Text
    End Function

    Protected Function IniLines() As String()
        Return File.ReadAllLines(strIni)
    End Function

End Class

''' <summary>
''' Answers, in order, the dialogs (MsgBox, folder picker, About) that open while it lives: a
''' Windows Forms timer finds the open modal form, keeps its caption and text, and presses the button
''' whose text is the next answer.
''' </summary>
Public Class DialogAnswers
    Implements IDisposable

    Private WithEvents tmr As New Timer With {.Interval = 50}
    Private ReadOnly qAnswers As Queue(Of String)
    Public ReadOnly Forms As New List(Of Form)
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ByVal ParamArray astrAnswers() As String)
        qAnswers = New Queue(Of String)(astrAnswers)
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frmOpen.Modal AndAlso frmOpen.Visible AndAlso Not Forms.Contains(frmOpen) AndAlso qAnswers.Count > 0 Then
                Forms.Add(frmOpen)
                ' Mono's MsgBox keeps its message in a private field, the folder picker in a Label.
                Texts.Add(frmOpen.Text & ": " & String.Join(" ", frmOpen.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(frmOpen))).Concat(AllControls(frmOpen).OfType(Of Label).Select(Function(lb) lb.Text))))
                Dim strAnswer As String = qAnswers.Dequeue()
                For Each cmd As Button In AllControls(frmOpen).OfType(Of Button)
                    If cmd.Text.Replace("&", "") = strAnswer Then cmd.PerformClick() : Exit Sub
                Next
            End If
        Next
    End Sub

    Private Function AllControls(ByVal ctl As Control) As IEnumerable(Of Control)
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Dispose()
    End Sub
End Class
