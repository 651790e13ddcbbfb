Imports System.Drawing
Imports System.Reflection

''' <summary>
''' Drives the main window over the copied game folder: locating the folder at startup, loading
''' lists, filtering, detail panels, and restoring state from the settings file and the showroom
''' ini.
''' </summary>
Public Class MainFormTests
    Inherits FormTestBase

    <Fact>
    Public Sub LocatesGameFolderFromIniBesideExeThenSavesIt()
        ' Clearing the saved path makes startup look for the ini beside the program instead.
        clOpt.ConfigValues("PathAC") = ""
        ' The program's own <exe folder>\<ProductName>.cfg, with .ini instead
        Dim strSideIni As String = Path.ChangeExtension(New modMain.Configurations().strFileCFG.Replace("\", "/"), ".ini")
        ' The path is on the first line; the second line checks that extra lines are tolerated.
        File.WriteAllLines(strSideIni, {strGame, "second line"})
        Try
            StartForm()
            ' Once the path is read and stored in the settings, startup is expected to delete the
            ' side ini.
            Assert.False(File.Exists(strSideIni))
        Finally
            ' The side file lies outside the per-test temp folder that Dispose removes, so it is
            ' deleted here even when the test fails.
            File.Delete(strSideIni)
        End Try
        Assert.Equal(strGame, clOpt.ConfigValues("PathAC"))
        ' With a valid folder found, the menu item for setting the path is disabled; in the
        ' failing case below it stays enabled.
        Assert.False(frm.mnSetAssettoCorsaPath.Enabled)
        Assert.Equal(3, frm.lvCars.Items.Count)
    End Sub

    <Fact>
    Public Sub NoValidFolderReportsErrorAndLoadsNothing()
        ' strTemp is the parent of the game copy, not a game folder itself.
        clOpt.ConfigValues("PathAC") = strTemp
        ' Cancel dismisses the first dialog, which asks for the path; OK closes the error that
        ' follows.
        Using dlg As New DialogAnswers("Cancel", "OK")
            StartForm()
            Assert.Contains("Please, set the AssettoCorsa Path", dlg.Texts(0))
            Assert.Contains("AssettoCorsa Path Not Foud", dlg.Texts(1))
        End Using
        Assert.Empty(frm.lvCars.Items)
        Assert.True(frm.mnSetAssettoCorsaPath.Enabled)
    End Sub

    <Fact>
    Public Sub LoadsCarsBrandsAndTracks()
        ' Adds three cases: a car folder with ui json but no skins folder, a copy whose name is
        ' blank, and an extra showroom folder in upper case.
        Dim strCars As String = strGame & "/content/cars/"
        Directory.CreateDirectory(strCars & "noskins/ui")
        File.Copy(strCars & "bmw_m3_e30/ui/ui_car.json", strCars & "noskins/ui/ui_car.json")
        FileIO.FileSystem.CopyDirectory(strCars & "bmw_m3_e30", strCars & "bmw_z4")
        File.WriteAllText(strCars & "bmw_z4/ui/ui_car.json", "{""name"": "" "", ""brand"": ""BMW""}")
        Directory.CreateDirectory(strGame & "/content/showroom/DARK_ROOM")

        StartForm()

        ' The car without skins is left out, while the copy with a blank name is kept.
        Assert.Equal({"abarth500", "bmw_m3_e30", "bmw_z4", "ks_audi_r8"}, Names(frm.lvCars))
        ' A blank name falls back to the folder name as the item text.
        Assert.Equal("bmw_z4", frm.lvCars.Items("bmw_z4").Text)
        ' Two cars share one brand key, so it is listed once, beside the #allcars entry.
        Assert.Equal({"#allcars", "Abarth", "Audi", "BMW"}, Names(frm.lvBrands))
        Assert.Equal("#All Cars", frm.lvBrands.Items(0).Text)
        ' Track entries are folder names with only the first letter upper case, so DARK_ROOM is
        ' listed as Dark_room.
        Assert.Equal({"Dark_room", "Showroom", "Studio_black"}, frm.cbTrack.Items.Cast(Of String).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub BrandShowsOnlyItsCarsAndAllCarsShowsAll()
        StartForm()
        ' Choose raises the selection change, which filters lvCars to that brand; #allcars then
        ' restores all three cars.
        Choose(frm.lvBrands, "BMW")
        Assert.Equal({"bmw_m3_e30"}, Names(frm.lvCars))
        Choose(frm.lvBrands, "#allcars")
        Assert.Equal(3, frm.lvCars.Items.Count)
    End Sub

    <Fact>
    Public Sub ChoosingCarShowsDetailsSkinsAndDefaultSkin()
        StartForm()
        Choose(frm.lvCars, "abarth500")

        ' The expected default skin is the first skin subfolder as the file system returns it, so
        ' the test does not depend on enumeration order.
        Dim strDefault As String = Path.GetFileName(Directory.GetDirectories(strGame & "/content/cars/abarth500/skins")(0))
        Assert.Equal("Abarth 500 EsseEsse", frm.lbCarName.Text)
        Assert.Equal("Abarth", Detail(frm.lvCarDetails, "Brand Name"))
        ' The description's <br> is expected as a CRLF line break.
        Assert.Equal("Small city car." & vbCrLf & "Turbocharged", Detail(frm.lvCarDetails, "Description"))
        Assert.Equal(strDefault, Detail(frm.lvCarDetails, "Default Skin"))
        ' The red_white folder is captioned Red White, so a skin caption is not just its folder
        ' name.
        Assert.Equal({"Red White", "yellow_black"}, frm.lvSkins.Items.Cast(Of ListViewItem).Select(Function(it) it.Text).OrderBy(Function(s) s).ToArray())
        ' Choosing a car also selects its default skin, whose folder fills the skin details.
        Assert.Equal(strDefault, Detail(frm.lvSkinDetails, "Skin Folder"))
        Assert.NotNull(frm.pbPreview.Image)
    End Sub

    <Fact>
    Public Sub ChoosingSkinShowsItsPreviewAndDetails()
        StartForm()
        Choose(frm.lvSkins, "red_white")
        Assert.Equal("Mario Rossi", Detail(frm.lvSkinDetails, "Driver Name"))
        Assert.Equal("red_white", Detail(frm.lvSkinDetails, "Skin Folder"))
        ' The two previews differ in green at pixel (5,5), below 100 for one and above 150 for the
        ' other, which shows the picture box swaps images.
        Assert.True(CType(frm.pbPreview.Image, Bitmap).GetPixel(5, 5).G < 100)
        Choose(frm.lvSkins, "yellow_black")
        Assert.True(CType(frm.pbPreview.Image, Bitmap).GetPixel(5, 5).G > 150)
    End Sub

    <Fact>
    Public Sub SearchesNameBrandAndDescriptionThenClearReturnsToBrand()
        ' A car name with an apostrophe checks that searching copes with quote characters.
        File.WriteAllText(strGame & "/content/cars/ks_audi_r8/ui/ui_car.json", "{""name"": ""Dino's R8"", ""brand"": ""Audi""}")
        StartForm()
        ' The inner text box must fill the width of the hosting search control.
        Assert.Equal(frm.edSearch.Size.Width, frm.edSearch.TextBox.Width)
        Choose(frm.lvBrands, "BMW")

        ' The match lies outside the chosen brand, so searching covers all cars, not just the
        ' filtered ones.
        frm.edSearch.Text = "turbo"
        frm.cmdSearch.PerformClick()
        Assert.Equal({"abarth500"}, Names(frm.lvCars))
        frm.edSearch.Text = "bmw"
        ' OnKeyUp is protected, so reflection raises an Enter key-up on the inner text box,
        ' checking that Enter searches just as the button does.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.edSearch.TextBox, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal({"bmw_m3_e30"}, Names(frm.lvCars))
        frm.edSearch.Text = "Dino's"
        frm.cmdSearch.PerformClick()
        Assert.Equal({"ks_audi_r8"}, Names(frm.lvCars))

        ' Clearing empties the box and returns to the brand chosen before the search.
        frm.cmdClearSearch.PerformClick()
        Assert.Equal("", frm.edSearch.Text)
        Assert.Equal({"bmw_m3_e30"}, Names(frm.lvCars))
    End Sub

    <Fact>
    Public Sub DetailPanelsToggleAgreeAndAreRestoredWithWindowAtNextStart()
        StartForm()
        ' The left arrow button opens the car detail panel, checks the matching menu item and
        ' widens its column to 400.
        frm.cmdCarPanelLeft.PerformClick()
        Assert.True(frm.mnShowCarDetails.Checked)
        Assert.Equal(400.0F, frm.tlpCar.ColumnStyles(0).Width)
        frm.mnShowSkinDetails.PerformClick()
        Assert.Equal(">", frm.cmdCarPanelRight.Text)
        frm.mnShowSkinDetails.PerformClick()
        Assert.Equal("<", frm.cmdCarPanelRight.Text)
        ' Toggling the skin menu item twice flips the right button's arrow back and leaves that
        ' column at its collapsed width of 15.
        Assert.Equal(15.0F, frm.tlpCar.ColumnStyles(2).Width)
        Assert.False(frm.mnShowSkinDetails.Checked)
        frm.Width = 1000
        frm.scMain.SplitterDistance = 150
        ' Closing stores window and panel state in clOpt, with the splitter position kept as text.
        frm.Close()
        Assert.Equal("150", clOpt.PrefValues("Brands_Splitter"))

        Dim strCfg As String = clOpt.strFileCFG
        ' A fresh Configurations on the same file makes the second start read everything back from
        ' disk.
        clOpt = New modMain.Configurations()
        clOpt.strFileCFG = strCfg
        StartForm()
        Assert.True(frm.mnShowCarDetails.Checked)
        Assert.Equal("<", frm.cmdCarPanelLeft.Text)
        Assert.False(frm.mnShowSkinDetails.Checked)
        Assert.Equal(1000, frm.Width)
        ' Mono's layout may move the restored splitter by a few pixels.
        Assert.InRange(frm.scMain.SplitterDistance, 145, 155)
    End Sub

    <Fact>
    Public Sub RestoresCarSkinAndTrackFromShowroomStart()
        StartForm()
        ' The copied showroom_start.ini names this car, skin and track, so startup selects them.
        Assert.Equal("abarth500", frm.lvCars.SelectedItems(0).Name)
        Assert.Equal("yellow_black", frm.lvSkins.SelectedItems(0).Name)
        Assert.Equal("Studio_black", frm.cbTrack.Text)
        frm.Close()

        ' With a skin and a track that do not exist, the car still loads and the track falls back
        ' to index 0.
        File.WriteAllLines(strIni, {"CAR=bmw_m3_e30", "SKIN=black", "TRACK=nowhere"})
        StartForm()
        Assert.Equal("BMW M3 E30", frm.lbCarName.Text)
        Assert.Equal(0, frm.cbTrack.SelectedIndex)
    End Sub

    <Fact>
    Public Sub RefreshShowsCarAddedOnDiskAndEachTrackOnce()
        StartForm()
        ' Copying a car folder under a new name simulates a car installed while the program runs.
        FileIO.FileSystem.CopyDirectory(strGame & "/content/cars/bmw_m3_e30", strGame & "/content/cars/bmw_m1")
        frm.mnRefresh.PerformClick()
        Assert.Contains("bmw_m1", Names(frm.lvCars))
        ' Refreshing reloads the tracks without appending duplicates, so the two track folders
        ' stay listed once each.
        Assert.Equal(2, frm.cbTrack.Items.Count)
    End Sub

End Class
