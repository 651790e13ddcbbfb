''' <summary>
''' Exercises the actions on the chosen car and skin: launching the 3D showroom, opening folders,
''' and removing cars or skins. Each test starts the main window over a fresh copy of the game
''' folder from FormTestBase, selects items with Choose, and clicks buttons or menu items with
''' PerformClick. Dialogs raised during an action are answered in order by DialogAnswers, and their
''' captured texts are then checked in sequence. A launch rewrites showroom_start.ini in Documents
''' and saves acShowroom.lnk in the game folder, and the tests check both effects.
''' </summary>
Public Class OperationsTests
    Inherits FormTestBase

    Private ReadOnly strCars As String = strGame & "/content/cars/"

    <Fact>
    Public Sub LaunchRewritesCarSkinTrackKeepsOtherLinesAndStartsShortcut()
        StartForm()
        Choose(frm.lvCars, "bmw_m3_e30")
        frm.cbTrack.SelectedItem = "Showroom"
        frm.cmd3DShowroom.PerformClick()
        ' Only the CAR, SKIN and TRACK lines change, and SKIN takes the car's default skin; the
        ' section header, blank line and lighting section keep their place and order.
        Assert.Equal({"[SHOWROOM]", "CAR=bmw_m3_e30", "SKIN=black", "TRACK=Showroom", "", "[LIGHTING]", "SUN_ANGLE=45"}, IniLines())
        ' The shortcut file shows that the launch reached Save.
        Assert.True(File.Exists(strGame & "/acShowroom.lnk"))
    End Sub

    <Fact>
    Public Sub LaunchReportsMissingSelectionIniAndShowroomExe()
        ' The ini names a car that does not exist, so startup selects nothing and the first launch
        ' reports that no car is selected.
        File.WriteAllLines(strIni, {"CAR=unknown", "SKIN=none"})
        StartForm()
        Using dlg As New DialogAnswers("OK", "OK", "OK")
            frm.cmd3DShowroom.PerformClick()
            ' A launch that fails for lack of a selection leaves the ini untouched.
            Assert.Equal({"CAR=unknown", "SKIN=none"}, IniLines())

            Choose(frm.lvCars, "abarth500")
            File.Delete(strGame & "/acShowroom.exe")
            frm.cmd3DShowroom.PerformClick()
            ' The ini is rewritten before the missing exe is reported, and no shortcut is saved,
            ' as the final assert checks.
            Assert.Equal("CAR=abarth500", IniLines()(0))

            File.Delete(strIni)
            frm.cmd3DShowroom.PerformClick()
            ' Trim drops spaces around the captured texts; the three errors arrive in the order of
            ' the three clicks.
            Assert.Equal({"Error: No car selected.", "Error: acShowroom.exe not found.", "Error: File ini not found."}, dlg.Texts.Select(Function(s) s.Trim()))
        End Using
        Assert.False(File.Exists(strGame & "/acShowroom.lnk"))
    End Sub

    <Fact>
    Public Sub OpenFolderReportsNothingSelectedOrFolderGone()
        ' An empty ini restores no car or skin, so both open-folder actions first report nothing
        ' selected.
        File.WriteAllText(strIni, "")
        StartForm()
        Using dlg As New DialogAnswers("OK", "OK", "OK", "OK")
            frm.mnOpenCarFolder.PerformClick()
            frm.mnOpenSkinFolder.PerformClick()
            Choose(frm.lvCars, "abarth500")
            Choose(frm.lvSkins, "red_white")
            ' Deleting the car folder after selecting it makes both open actions find their paths
            ' missing.
            Directory.Delete(strCars & "abarth500", True)
            frm.tsmiOpenCarFolder.PerformClick()
            frm.tmsiOpenSkinFolder.PerformClick()
            ' The reported paths join the forward-slash game root with backslash-separated parts.
            Assert.Equal({"Error: No selected cars.", "Error: No selected skins.",
                          "Error: Path '" & strGame & "\content\cars\abarth500' not found.",
                          "Error: Path '" & strGame & "\content\cars\abarth500\skins\red_white' not found."}, dlg.Texts.Select(Function(s) s.Trim()))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveCarDeletesFolderAndItemOnlyWhenConfirmed()
        StartForm()
        Choose(frm.lvCars, "ks_audi_r8")
        ' No cancels the first removal; the two Yes answers confirm the second removal and the
        ' removal of the hidden car.
        Using dlg As New DialogAnswers("No", "Yes", "Yes")
            frm.mnDeleteCarFolder.PerformClick()
            Assert.True(Directory.Exists(strCars & "ks_audi_r8"))
            frm.mnDeleteCarFolder.PerformClick()
            Assert.Contains("Are you sure to remove the car 'ks_audi_r8' ?", dlg.Texts(1))
            Assert.False(Directory.Exists(strCars & "ks_audi_r8"))
            Assert.Equal({"abarth500", "bmw_m3_e30"}, Names(frm.lvCars))
            ' After the removal, the name label and the skin list are cleared.
            Assert.Equal("", frm.lbCarName.Text)
            Assert.Empty(frm.lvSkins.Items)
            Choose(frm.lvBrands, "#allcars")
            Assert.Equal({"abarth500", "bmw_m3_e30"}, Names(frm.lvCars))

            ' A selected car that the chosen brand hides
            Choose(frm.lvCars, "abarth500")
            ' The brand filter now hides the selected car, yet removal still deletes it.
            Choose(frm.lvBrands, "BMW")
            frm.mnDeleteCarFolder.PerformClick()
        End Using
        Assert.False(Directory.Exists(strCars & "abarth500"))
        Assert.Equal({"bmw_m3_e30"}, Names(frm.lvCars))
    End Sub

    <Fact>
    Public Sub RemovingLastListedCarReloadsEverything()
        StartForm()
        Choose(frm.lvBrands, "BMW")
        Choose(frm.lvCars, "bmw_m3_e30")
        ' Removing the only car listed under a brand reloads all lists, so that brand disappears
        ' too.
        Using New DialogAnswers("Yes")
            frm.tmsiRemoveCar.PerformClick()
        End Using
        Assert.Equal({"abarth500", "ks_audi_r8"}, Names(frm.lvCars))
        Assert.Equal({"#allcars", "Abarth", "Audi"}, Names(frm.lvBrands))
    End Sub

    <Fact>
    Public Sub RemoveSkinDeletesItAndReloadsSkinsOrRemovesCarOfOnlySkin()
        Dim strSkins As String = strCars & "abarth500/skins/"
        Dim strDefault As String = Path.GetFileName(Directory.GetDirectories(strSkins)(0))
        ' Which skin folder is the default depends on enumeration order, so the other skin is
        ' found by elimination.
        Dim strOther As String = If(strDefault = "red_white", "yellow_black", "red_white")
        ' The car's default skin, with no livery, so listed with the placeholder icon
        File.Delete(strSkins & strDefault & "/livery.png")
        StartForm()
        Choose(frm.lvSkins, strDefault)
        Using dlg As New DialogAnswers("Yes", "Yes")
            frm.mnDeleteSkinFolder.PerformClick()
            Assert.False(Directory.Exists(strSkins & strDefault))
            Assert.Equal({strOther}, Names(frm.lvSkins))
            frm.cmd3DShowroom.PerformClick()
            ' The launch uses the remaining skin, written on the third line of the ini.
            Assert.Equal("SKIN=" & strOther, IniLines()(2))

            Choose(frm.lvCars, "bmw_m3_e30")
            ' Removing a car's only skin is expected to offer removing the car instead, and Yes
            ' deletes the car's folder.
            frm.tsmiORemoveSkin.PerformClick()
            Assert.Contains("Remove Car", dlg.Texts(1))
        End Using
        Assert.False(Directory.Exists(strCars & "bmw_m3_e30"))
        Assert.DoesNotContain("bmw_m3_e30", Names(frm.lvCars))
    End Sub

End Class
