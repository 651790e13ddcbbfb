Imports System.IO

Namespace JalbeTec
Public Class frmACShowroom

    ''' <summary>
    ''' Width in pixels of an open detail column of tlpCar; a closed column is 15 pixels wide.
    ''' </summary>
    Private Const nWithPanelDetails As Integer = 400

    ''' <summary>
    ''' Install folder, replaced by SetPathAC once AssettoCorsa.exe is found there; every content
    ''' path is built by appending "\content\..." to it.
    ''' </summary>
    Private strPathAC As String = "C:\"
    ''' <summary>
    ''' One row per car folder whose ui_car.json exists and which has at least one skin folder;
    ''' CaricaDttAuto builds it, and FillListViewCars, ShowBrand and ShowCarDetail query it.
    ''' </summary>
    Private dttCars As Data.DataTable = Nothing
    ''' <summary>
    ''' Holds only the skins of the car last loaded by CaricaSkins; its foldercar column lets the
    ''' skin operations rebuild the car's path.
    ''' </summary>
    Private dttSkins As Data.DataTable = Nothing
    Private bFirstRun As Boolean = True

    ''' <summary>
    ''' The current selection. CloseCar empties car, skin and brand. strSelectedTrack keeps its
    ''' value and starts as "showroom", so CambiaFileIniAC writes that until cbTrack changes it.
    ''' </summary>
    Private strSelectedBrand As String = ""
    Private strSelectedCar As String = ""
    Private strSelectedSkin As String = ""
    Private strSelectedTrack As String = "showroom"


#Region "GENERIC"

    ''' <summary>
    ''' Defaults are written before clOpt.LoadCfg runs, and SetOptions applies the values only after
    ''' both. Content loading waits for the Shown event.
    ''' </summary>
    Private Sub frmACShowroom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' SEARCH FIELD WIDTH (MONO LAYS IT OUT AT THE EMPTY TEXTBOX'S WIDTH, 0, UNLESS IT HAS A MINIMUM SIZE)
        edSearch.TextBox.MinimumSize = edSearch.Size

        ' DEFAULT VALUES
        SetDefaultOptions()

        ' LOAD OPTIONS
        clOpt.LoadCfg()

        ' CLOSE CAR PANELS
        CloseCarPanelLeft()
        CloseCarPanelRight()

        ' SET OPTIONS
        SetOptions()

    End Sub

    ''' <summary>
    ''' Applies the stored preferences to the form. The panel flags call the open or close routines
    ''' rather than setting widths directly, so the button arrow, tooltip and menu check stay
    ''' consistent with the column.
    ''' </summary>
    Public Sub SetOptions()

        'Windows
        If clOpt.PrefValues("Windows_State").ToLower = "maximized" Then Me.WindowState = FormWindowState.Maximized
        ' Width and height are restored only for a non-maximized window; a maximized one keeps the
        ' screen size.
        If Me.WindowState <> FormWindowState.Maximized Then
            Me.Width = CInt(clOpt.PrefValues("Windows_Width"))
            Me.Height = CInt(clOpt.PrefValues("Windows_Height"))
        End If
        ' Centering runs after sizing, so it uses the final dimensions.
        Me.CenterToScreen()

        'Splitter
        scMain.SplitterDistance = CInt(clOpt.PrefValues("Brands_Splitter"))
        scCars.SplitterDistance = CInt(clOpt.PrefValues("Cars_Splitter"))
        scSkins.SplitterDistance = CInt(clOpt.PrefValues("Skins_Splitter"))

        'Panel
        If CStringToBoolean(clOpt.PrefValues("ShowCarDetails")) Then OpenCarPanelLeft() Else CloseCarPanelLeft()
        If CStringToBoolean(clOpt.PrefValues("ShowSkinDetails")) Then OpenCarPanelRight() Else CloseCarPanelRight()

    End Sub

    ''' <summary>
    ''' Seeds every key that SetOptions reads and FormClosing writes. All values are strings: sizes
    ''' as digits and the panel flags as "NO", which CStringToBoolean reads back.
    ''' </summary>
    Public Sub SetDefaultOptions()

        'Windows
        clOpt.PrefValues("Windows_State") = "Normal"
        clOpt.PrefValues("Windows_Width") = "829"
        clOpt.PrefValues("Windows_Height") = "617"

        'Splitter
        clOpt.PrefValues("Brands_Splitter") = "99"
        clOpt.PrefValues("Cars_Splitter") = "300"
        clOpt.PrefValues("Skins_Splitter") = "270"

        'Panel
        clOpt.PrefValues("ShowCarDetails") = "NO"
        clOpt.PrefValues("ShowSkinDetails") = "NO"

    End Sub

    ''' <summary>
    ''' A minimized window stores neither its state nor its size and splitters, so the previous
    ''' ones are kept for the next start.
    ''' </summary>
    Private Sub frmACShowroom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'Windows
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The enum name, e.g. "Maximized" or "Normal", is saved; SetOptions compares it
            ' lower-cased against "maximized".
            clOpt.PrefValues("Windows_State") = Me.WindowState.ToString

            ' For a maximized window these are the maximized bounds, which SetOptions skips on the
            ' next start because the Maximized state is restored as well.
            clOpt.PrefValues("Windows_Width") = Me.Width.ToString
            clOpt.PrefValues("Windows_Height") = Me.Height.ToString

            'Splitter
            clOpt.PrefValues("Brands_Splitter") = scMain.SplitterDistance.ToString
            clOpt.PrefValues("Cars_Splitter") = scCars.SplitterDistance.ToString
            clOpt.PrefValues("Skins_Splitter") = scSkins.SplitterDistance.ToString
        End If

        'Panel
        clOpt.PrefValues("ShowCarDetails") = CBooleanToString(mnShowCarDetails.Checked)
        ' Panel visibility is read from the menu check marks, which the open and close routines
        ' keep in step with the columns. Unlike size and splitters, it is saved even while
        ' minimized.
        clOpt.PrefValues("ShowSkinDetails") = CBooleanToString(mnShowSkinDetails.Checked)

        ' The file is written once, after every key has been updated.
        clOpt.WriteCfg()

    End Sub

    ''' <summary>
    ''' Reloads everything from disk. Lists, table references and the preview are dropped, CloseCar
    ''' clears the selection, and StartApp revalidates the path and rebuilds tables and lists.
    ''' cbTrack is emptied here because CaricaShowroom only appends.
    ''' </summary>
    Public Sub RefreshAC()

        'SVUOTA TUTTE LE LISTE E I DATATABLE
        lvSkins.Items.Clear()
        pbPreview.Image = Nothing
        lvCars.Items.Clear()
        lvBrands.Items.Clear()
        cbTrack.Items.Clear()
        dttSkins = Nothing
        dttCars = Nothing

        tsslMain.Text = ""

        'RIAVVIA L'APPLICAZIONE
        CloseCar()
        StartApp()

        tsslMain.Text = ""

    End Sub

#End Region


#Region "CARICA INFO DALLE CARTELLE"

    ''' <summary>
    ''' Builds the brand list from dttCars, so CaricaDttAuto must run first. The first item is the
    ''' "#All Cars" entry, whose text ShowCars treats as matching every car; each brand appears in
    ''' the order its first car was read.
    ''' </summary>
    Public Sub ShowBrand()

        Dim imgBrand As Image

        lvBrands.Clear()
        ' The image list is emptied along with the ListView, so badges of brands no longer present
        ' are not kept.
        ilBrands.Images.Clear()

        'IMMAGINE IN CASO BRAND NON CARICATO PER ERRORE SU PATH FILE IMMAGINE
        ilBrands.Images.Add("#allcars", My.Resources.ACSVResouces.AllCars)
        ilBrands.Images.Add("#nopreview", My.Resources.ACSVResouces.NoPreview_64x64)

        'AGGIUNGI ELEMENTO PER TUTTE LE AUTO
        lvBrands.Items.Add("#allcars", "#All Cars", "#allcars")

        For Each dtrS As Data.DataRow In dttCars.Rows
            ' The item key doubles as a record of brands already seen: once a brand is listed,
            ' with its badge or without, later cars of that brand are skipped.
            If lvBrands.Items(dtrS("brand").ToString) Is Nothing Then
                tsslMain.Text = "Loading ... '" & dtrS("brand_img").ToString & "'"
                ' DoEvents lets the status label repaint and queued UI events run while badges
                ' load.
                Application.DoEvents()

                If File.Exists(dtrS("brand_img").ToString) Then
                    ' The file image is copied into a new Bitmap and then disposed, so
                    ' Image.FromFile does not keep badge.png locked.
                    imgBrand = Image.FromFile(dtrS("brand_img").ToString.Replace("\"c, Path.DirectorySeparatorChar))
                    ilBrands.Images.Add(dtrS("brand").ToString, New Bitmap(imgBrand))
                    lvBrands.Items.Add(dtrS("brand").ToString, dtrS("brand").ToString, dtrS("brand").ToString)
                    imgBrand.Dispose()
                Else
                    lvBrands.Items.Add(dtrS("brand").ToString, dtrS("brand").ToString, "#nopreview")
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds dttCars from the car folders and fills ilCars with preview thumbnails keyed by
    ''' folder name. A folder is skipped without notice unless GetCarInfo finds ui_car.json and
    ''' GetPreviewImg finds a skin folder. The name falls back to the folder name when the json has
    ''' no non-blank name. brand_img always points at ui\badge.png; ShowBrand checks whether that
    ''' file exists.
    ''' </summary>
    Public Sub CaricaDttAuto()

        Dim strNomeAuto As String = ""
        Dim strPreview As String = ""
        Dim strSkinDefault As String = ""
        Dim dttInfo As Data.DataTable = Nothing
        Dim imgPreview As Image
        Dim nCount As Integer = 0

        ' The AppStarting cursor signals work while the DoEvents calls still let the form respond.
        Me.Cursor = Cursors.AppStarting
        ilCars.Images.Clear()

        'IMMAGINE IN CASO PREVIEW  NON CARICATO PER ERRORE SU PATH FILE IMMAGINE
        ilCars.Images.Add("#nopreview", My.Resources.ACSVResouces.NoPreview_128x72)

        ' A new table each call; the captions below are the labels AddListDetails shows, in this
        ' column order.
        dttCars = New Data.DataTable

        dttCars.Columns.Add("folder", GetType(String))
        dttCars.Columns.Add("name", GetType(String))
        dttCars.Columns.Add("description", GetType(String))
        dttCars.Columns.Add("skindefault", GetType(String))
        dttCars.Columns.Add("preview", GetType(String))
        dttCars.Columns.Add("brand", GetType(String))
        dttCars.Columns.Add("brand_img", GetType(String))

        dttCars.Columns("folder").Caption = "Folder Name"
        ' Column lookup by name falls back to a case-insensitive match, so "Name" finds the "name"
        ' column.
        dttCars.Columns("Name").Caption = "Name"
        dttCars.Columns("description").Caption = "Description"
        dttCars.Columns("skindefault").Caption = "Default Skin"
        dttCars.Columns("preview").Caption = "Preview Image"
        dttCars.Columns("brand").Caption = "Brand Name"
        dttCars.Columns("brand_img").Caption = "Brand Image"

        'GET INFO 
        tsslMain.Text = "Loading cars, please waiting ... "
        Application.DoEvents()

        For Each strFolder As String In Directory.GetDirectories(strPathAC & "\content\cars")
            ' The folder name is the last segment after splitting on either slash, e.g.
            ' "...\content\cars\abc_gt" gives "abc_gt". It is the car's key in dttCars.folder,
            ' ilCars and lvCars.
            Dim strToken() As String = strFolder.Split("\"c, "/"c)
            strNomeAuto = strToken(strToken.Length - 1)
            If GetCarInfo(strNomeAuto, dttInfo) Then
                If GetPreviewImg(strNomeAuto, strPreview, strSkinDefault) Then
                    ' Rows.Add() appends an empty row, which the With block then fills as the last
                    ' row.
                    dttCars.Rows.Add()
                    With dttCars.Rows(dttCars.Rows.Count - 1)
                        .Item("folder") = strNomeAuto
                        .Item("name") = GetValueDtt(dttInfo, "name", strNomeAuto)
                        .Item("description") = GetValueDtt(dttInfo, "description")
                        .Item("preview") = strPreview
                        ' Name of the first skin folder found by GetPreviewImg; ShowCarDetail
                        ' selects it when a car is opened.
                        .Item("skindefault") = strSkinDefault
                        .Item("brand") = GetValueDtt(dttInfo, "brand")
                        .Item("brand_img") = strPathAC & "\content\cars\" & strNomeAuto & "\ui\badge.png"

                        'AGGIUNGI PREVIEW MINIATURA
                        If File.Exists(.Item("preview").ToString) Then
                            imgPreview = Image.FromFile(.Item("preview").ToString.Replace("\"c, Path.DirectorySeparatorChar))
                            ilCars.Images.Add(.Item("folder").ToString, New Bitmap(imgPreview))
                            imgPreview.Dispose()
                        End If

                    End With
                    nCount += 1
                    ' Pumping messages every 50 cars keeps the UI responsive without one DoEvents
                    ' call per folder.
                    If nCount = 50 Then
                        Application.DoEvents()
                        nCount = 0
                    End If
                End If
            End If
        Next

        Me.Cursor = Cursors.Default

        tsslMain.Text = ""

    End Sub

    ''' <summary>
    ''' Returns False when the skins folder is missing or has no subfolders. Otherwise the first
    ''' subfolder returned by Directory.GetDirectories becomes the default skin, and the path of its
    ''' preview.jpg is returned without checking that the file exists. GetDirectories does not
    ''' promise any order, so "first" is whatever the file system lists first.
    ''' </summary>
    Public Function GetPreviewImg(ByVal strFolder As String, ByRef strPreview As String, ByRef strSkinDefault As String) As Boolean

        Dim strSkins As String = strPathAC & "\content\cars\" & strFolder & "\skins"
        Dim astrSkins() As String

        If Directory.Exists(strSkins) = False Then Return False

        'GET PATH PREVIEW IMG
        astrSkins = Directory.GetDirectories(strSkins)
        If astrSkins.Length > 0 Then
            Dim astrToken() As String = astrSkins(0).Split("\"c, "/"c)
            strSkinDefault = astrToken(astrToken.Length - 1)
            strPreview = astrSkins(0) & "\" & "preview.jpg"
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Flat key/value reader: it strips every brace, splits the text on commas, then splits each
    ''' piece on colons. Piece 0 becomes code and piece 1 becomes value, with quotes removed and
    ''' trimmed. E.g. {"name": "Car X", "brand": "Y"} gives rows (name, Car X) and (brand, Y).
    ''' Pieces with no colon are dropped, and &lt;br&gt; and &lt;/br&gt; in values become line
    ''' breaks. Returns False only when the file is missing.
    ''' </summary>
    Public Function ConvertJsonToDtt(ByVal strFileJson As String, ByRef dttJson As Data.DataTable) As Boolean

        Dim strBuffer As String
        Dim strValore As String
        Dim strChiave As String

        ' The table is created before the existence check, so on False the caller still gets an
        ' empty two-column table that GetValueDtt can query.
        dttJson = New Data.DataTable

        dttJson.Columns.Add("code", GetType(String))
        dttJson.Columns.Add("value", GetType(String))

        If File.Exists(strFileJson) = False Then Return False

        Dim srsJson As New IO.StreamReader(strFileJson)

        'CONVERTI FILE JSON IN DATATABLE
        strBuffer = srsJson.ReadToEnd
        ' The reader is closed right after ReadToEnd, so the json file is not held open while it
        ' is parsed.
        srsJson.Close()
        strBuffer = strBuffer.Replace("{", "").Replace("}", "")
        For Each strToken As String In strBuffer.Split(",")
            Dim strDato() As String = strToken.Split(":")
            If strDato.Length > 1 Then

                strChiave = strDato(0).Replace("""", "").Trim
                strChiave = strChiave.Replace(vbCrLf, "")

                strValore = strDato(1).Replace("""", "").Trim
                strValore = strValore.Replace("<br>", vbCrLf)
                strValore = strValore.Replace("</br>", vbCrLf)

                dttJson.Rows.Add(strChiave, strValore)
            End If
        Next

        Return True

    End Function

    Public Function GetCarInfo(ByVal strFolder As String, ByRef dttInfo As Data.DataTable) As Boolean

        Return ConvertJsonToDtt(strPathAC & "\content\cars\" & strFolder & "\ui\ui_car.json", dttInfo)

    End Function

    ''' <summary>
    ''' Content loading starts here, not in Load, so the window is already visible when the folder
    ''' dialog or the long scan begins.
    ''' </summary>
    Private Sub frmACShowroom_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'AVVIA APPLICAZIONE
        StartApp()

    End Sub

    ''' <summary>
    ''' The startup order matters. The cars table comes first because ShowBrand and CaricaDefault
    ''' read it; next come the track combo and the brand list. Selecting item 0 (#All Cars) then
    ''' fires ItemSelectionChanged, which fills lvCars, so CaricaDefault can select the saved car by
    ''' key. On a bad path only the message appears and the lists stay empty.
    ''' </summary>
    Public Sub StartApp()

        If Not SetPathAC() Then
            MsgBox("AssettoCorsa Path Not Foud", MsgBoxStyle.Critical, "Error")
        Else
            CaricaDttAuto()
            CaricaShowroom()
            ShowBrand()
            ' Item 0 exists because ShowBrand adds the #All Cars entry before any brand.
            lvBrands.Items(0).Selected = True
            CaricaDefault()
        End If

        tsslMain.Text = ""

    End Sub

    ''' <summary>
    ''' Filters dttCars by brand. The second clause compares the argument with the literal, so for
    ''' "#All Cars" it is true on every row. Single quotes are doubled for filter syntax, e.g. A'B
    ''' becomes 'A''B'.
    ''' </summary>
    Public Sub ShowCars(ByVal strBrand As String)
        strSelectedBrand = strBrand

        FillListViewCars("brand='" & strBrand.Replace("'", "''") & "' OR '" & strBrand.Replace("'", "''") & "'='#All Cars'")

    End Sub

    Private Sub lvBrand_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvBrands.ItemSelectionChanged
        ' ItemSelectionChanged also fires on deselection; the count check ignores the moment when
        ' nothing is selected.
        If lvBrands.SelectedItems.Count > 0 Then ShowCars(lvBrands.SelectedItems(0).Text)

    End Sub

    Private Sub lvCars_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvCars.ItemSelectionChanged

        ' The item's Name is the car folder key set by FillListViewCars, not its displayed name.
        If lvCars.SelectedItems.Count > 0 Then ShowCarDetail(lvCars.SelectedItems(0).Name)

    End Sub

    ''' <summary>
    ''' The car's default skin is chosen before the skin list is loaded. ShowPreviewSkin replaces it
    ''' only if that skin has a row; with none (the skin was removed), the first listed skin is shown.
    ''' </summary>
    Public Sub ShowCarDetail(ByVal strFolder As String)
        Dim dtrS As Data.DataRow = Nothing
        Dim adtrS() As Data.DataRow

        ' Returns quietly if the folder is no longer in dttCars, e.g. after DeleteCarFolder
        ' removed its row.
        adtrS = dttCars.Select("folder='" & strFolder.Replace("'", "''") & "'")

        If adtrS.Length = 0 Then Exit Sub
        dtrS = adtrS(0)

        ' SET NOME AUTO
        lbCarName.Text = dtrS("name").ToString
        strSelectedCar = dtrS.Item("folder").ToString

        'SET DEFAULT SKIN
        strSelectedSkin = dtrS.Item("skindefault").ToString
        ' CARICA DETTAGLE AUTO
        AddListDetails(dttCars, dtrS, lvCarDetails)
        ' CARICA SKIN RELATIVE 
        CaricaSkins(strFolder)
        ' RICERCA SKIN DEFAULT
        ShowPreviewSkin(strSelectedSkin)
        If dttSkins.Select("folder='" & strSelectedSkin.Replace("'", "''") & "'").Length = 0 AndAlso dttSkins.Rows.Count > 0 Then ShowPreviewSkin(dttSkins.Rows(0)("folder").ToString)

    End Sub


    Public Function GetSkinInfo(ByVal strCarFolder As String, ByVal strSkinFolder As String, ByRef dttInfo As Data.DataTable) As Boolean

        ' CaricaSkins ignores this result. On False, dttInfo is an empty table and every field
        ' takes its default.
        Return ConvertJsonToDtt(strPathAC & "\content\cars\" & strCarFolder & "\skins\" & strSkinFolder & "\ui_skin.json", dttInfo)

    End Function

    ''' <summary>
    ''' Rebuilds dttSkins for one car, one row per subfolder of skins, then redraws lvSkins through
    ''' ShowSkins. If the skins folder is missing, it exits before touching dttSkins or lvSkins.
    ''' </summary>
    Public Sub CaricaSkins(ByVal strFolder As String)

        Dim strNomeSkin As String = ""
        Dim strPath As String = ""
        Dim dttInfo As Data.DataTable = Nothing

        strPath = strPathAC & "\content\cars\" & strFolder & "\skins"

        If Directory.Exists(strPath) = False Then Exit Sub

        dttSkins = New Data.DataTable

        dttSkins.Columns.Add("foldercar", GetType(String))
        dttSkins.Columns.Add("folder", GetType(String))
        dttSkins.Columns.Add("name", GetType(String))
        dttSkins.Columns.Add("drivername", GetType(String))
        dttSkins.Columns.Add("country", GetType(String))
        dttSkins.Columns.Add("team", GetType(String))
        dttSkins.Columns.Add("number", GetType(String))
        dttSkins.Columns.Add("livery", GetType(String))
        dttSkins.Columns.Add("preview", GetType(String))

        ' The "#" caption hides foldercar from the skin detail list, because AddListDetails skips
        ' columns captioned "#".
        dttSkins.Columns("foldercar").Caption = "#"
        dttSkins.Columns("folder").Caption = "Skin Folder"
        dttSkins.Columns("name").Caption = "Skin Name"
        dttSkins.Columns("drivername").Caption = "Driver Name"
        dttSkins.Columns("country").Caption = "Country"
        dttSkins.Columns("team").Caption = "Team"
        dttSkins.Columns("number").Caption = "Number"
        dttSkins.Columns("livery").Caption = "Livery Image"
        dttSkins.Columns("preview").Caption = "Skin Image"

        For Each strFoder As String In Directory.GetDirectories(strPath)
            Dim strToken() As String = strFoder.Split("\"c, "/"c)
            strNomeSkin = strToken(strToken.Length - 1)
            tsslMain.Text = "Loading ... '" & strNomeSkin & "'"

            GetSkinInfo(strFolder, strNomeSkin, dttInfo)

            dttSkins.Rows.Add()
            With dttSkins.Rows(dttSkins.Rows.Count - 1)
                .Item("foldercar") = strFolder
                .Item("folder") = strNomeSkin
                .Item("name") = GetValueDtt(dttInfo, "skinname", strNomeSkin)
                ' The display name falls back to the folder name when skinname is missing, blank,
                ' or "undefined" in any letter case.
                If .Item("name").ToString.ToLower = "undefined" Then .Item("name") = strNomeSkin
                .Item("drivername") = GetValueDtt(dttInfo, "drivername")
                .Item("country") = GetValueDtt(dttInfo, "country")
                .Item("team") = GetValueDtt(dttInfo, "team")
                .Item("number") = GetValueDtt(dttInfo, "number")
                ' Livery and preview paths are built whether or not the files exist; ShowSkins and
                ' ShowPreviewSkin test for them.
                .Item("livery") = strPathAC & "\content\cars\" & strFolder & "\skins\" & strNomeSkin & "\livery.png"
                .Item("preview") = strPathAC & "\content\cars\" & strFolder & "\skins\" & strNomeSkin & "\preview.jpg"
            End With

            Application.DoEvents()
        Next

        ShowSkins()

        tsslMain.Text = ""

    End Sub

    ''' <summary>
    ''' Returns the last non-blank, trimmed value among rows whose code equals strCode, else
    ''' strDefault. E.g. rows (brand, "  ") and (brand, "X") return "X"; with no brand row, "" is
    ''' returned. DataTable.Select compares strings case-insensitively by default, so "Brand" also
    ''' matches.
    ''' </summary>
    Public Function GetValueDtt(ByRef dttInfo As Data.DataTable, ByVal strCode As String, Optional ByVal strDefault As String = "") As String
        Dim strRetVal As String

        strRetVal = strDefault

        For Each dtrS As Data.DataRow In dttInfo.Select("code='" & strCode.Replace("'", "''") & "'")
            If dtrS("value").ToString.Trim <> "" Then strRetVal = dtrS("value").ToString.Trim
        Next

        Return strRetVal

    End Function

    ''' <summary>
    ''' Adds each showroom folder to cbTrack. Only appends, which is why RefreshAC clears the combo
    ''' first.
    ''' </summary>
    Public Sub CaricaShowroom()

        Dim strNomeTR As String = ""
        Dim strPath As String = ""

        strPath = strPathAC & "\content\showroom"

        If Directory.Exists(strPath) = False Then Exit Sub

        For Each strFoder As String In Directory.GetDirectories(strPath)
            Dim strToken() As String = strFoder.Split("\"c, "/"c)
            strNomeTR = strToken(strToken.Length - 1).ToLower
            ' The name is lower-cased, then its first letter upper-cased, e.g. "MY_room" becomes
            ' "My_room"; that text later becomes the TRACK= value.
            If strNomeTR.Length > 0 Then strNomeTR = Strings.Left(strNomeTR, 1).ToUpper & Strings.Right(strNomeTR, Len(strNomeTR) - 1)
            tsslMain.Text = "Loading ... '" & strNomeTR & "'"
            cbTrack.Items.Add(strNomeTR)
            Application.DoEvents()
        Next

        tsslMain.Text = ""

    End Sub

#End Region

#Region "SHOW SKINS"

    ''' <summary>
    ''' Redraws lvSkins and ilSkins from dttSkins. List items and images are keyed by skin folder,
    ''' so selection and deletion can find them; a skin without livery.png gets the #nopreview
    ''' image.
    ''' </summary>
    Public Sub ShowSkins()

        Dim imgLivery As Image

        lvSkins.Clear()

        ilSkins.Images.Clear()

        'IMMAGINE IN CASO LIVERY NON CARICATO PER ERRORE SU PATH FILE IMMAGINE
        ilSkins.Images.Add("#nopreview", My.Resources.ACSVResouces.NoPreview_64x64)

        For Each dtrS As Data.DataRow In dttSkins.Rows
            If ilSkins.Images.Item(dtrS("livery").ToString) Is Nothing Then
                tsslMain.Text = "Loading ... '" & dtrS("folder").ToString & "'"
                Application.DoEvents()

                If File.Exists(dtrS("livery").ToString) Then
                    imgLivery = Image.FromFile(dtrS("livery").ToString.Replace("\"c, Path.DirectorySeparatorChar))
                    ilSkins.Images.Add(dtrS("folder").ToString, New Bitmap(imgLivery))
                    lvSkins.Items.Add(dtrS("folder").ToString, dtrS("name").ToString, dtrS("folder").ToString)
                    imgLivery.Dispose()
                Else
                    lvSkins.Items.Add(dtrS("folder").ToString, dtrS("name").ToString, "#nopreview")
                End If
            End If

        Next

    End Sub

    Private Sub lvSkins_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvSkins.ItemSelectionChanged

        ' Item Name is the skin folder key set in ShowSkins.
        If lvSkins.SelectedItems.Count > 0 Then ShowPreviewSkin(lvSkins.SelectedItems(0).Name)


    End Sub

    ''' <summary>
    ''' Shows a skin's preview.jpg, or the built-in placeholder, and fills the skin detail list. It
    ''' returns without changing anything when dttSkins has no row for the name, so strSelectedSkin
    ''' is only set for a listed skin. The jpg is copied into a new Bitmap and the file image
    ''' disposed, so the file stays unlocked for deletion.
    ''' </summary>
    Public Sub ShowPreviewSkin(ByVal strSkin As String)
        Dim imgPreview As Image
        Dim dtrS As Data.DataRow = Nothing
        Dim adtrS() As Data.DataRow

        adtrS = dttSkins.Select("folder='" & strSkin.Replace("'", "''") & "'")

        If adtrS.Length = 0 Then Exit Sub
        dtrS = adtrS(0)

        'CARICA PREVIEW
        If File.Exists(dtrS("preview").ToString) Then
            imgPreview = Image.FromFile(dtrS("preview").ToString.Replace("\"c, Path.DirectorySeparatorChar))
            pbPreview.Image = New Bitmap(imgPreview)
            imgPreview.Dispose()
        Else
            pbPreview.Image = My.Resources.ACSVResouces.NoPreview_128x72
        End If

        strSelectedSkin = strSkin
        'CARICA DETTAGLE LIVERY
        AddListDetails(dttSkins, dtrS, lvSkinDetails)

    End Sub

    ''' <summary>
    ''' Writes one detail row per column of dttDati: the caption as item text and the row's value as
    ''' its first subitem, skipping "#" columns. For a dttCars row this gives seven rows, from
    ''' Folder Name to Brand Image. The list is cleared first, so each call replaces the panel.
    ''' </summary>
    Public Sub AddListDetails(ByRef dttDati As Data.DataTable, ByRef dtrS As Data.DataRow, ByRef lvDetails As ListView)

        Dim listVwIt As ListViewItem

        lvDetails.Items.Clear()

        For nI As Integer = 0 To dttDati.Columns.Count - 1
            If dttDati.Columns(nI).Caption <> "#" Then
                listVwIt = lvDetails.Items.Add(dttDati.Columns(nI).Caption)
                listVwIt.SubItems.Add(dtrS(dttDati.Columns(nI).ColumnName).ToString)
            End If

        Next

    End Sub

#End Region

#Region "CAREHANGAR"

    Private Sub cmd3DShowroom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd3DShowroom.Click

        RunShowRoom()

    End Sub

    ''' <summary>
    ''' Writes the selection into showroom_start.ini first and stops if that fails. It then requires
    ''' acShowroom.exe, creates acShowroom.lnk beside it if missing, and starts the shortcut through
    ''' the shell.
    ''' </summary>
    Public Sub RunShowRoom()
        If CambiaFileIniAC() Then
            'CONTROLLA ESISTA IL FILE EXE DELLO SHOWROOM
            If File.Exists(strPathAC & "\acShowroom.exe") = False Then
                MsgBox("acShowroom.exe not found.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If

            'CONTROLLA ESISTA IL COLLEGAMENTO 
            If File.Exists(strPathAC & "\acShowroom.lnk") = False Then CreateShortcut()
            If File.Exists(strPathAC & "\acShowroom.lnk") Then Process.Start(strPathAC & "\acShowroom.lnk")
        End If

    End Sub

    Public Sub CreateShortcut()

        ' The Windows Script Host COM object builds the .lnk. Save writes the file that
        ' RunShowRoom checks for afterwards, with the install folder as working directory.
        Dim oWS As New IWshRuntimeLibrary.WshShell

        Dim ourLink As IWshRuntimeLibrary.IWshShortcut = CType(oWS.CreateShortcut(IO.Path.Combine(strPathAC, "acShowroom") & ".lnk"), IWshRuntimeLibrary.IWshShortcut)
        ourLink.TargetPath = strPathAC & "\acShowroom.exe"
        ourLink.WorkingDirectory = strPathAC
        ourLink.Description = "AC Showroom"
        ourLink.Save()

    End Sub

    ''' <summary>
    ''' Restores the last viewer selection from showroom_start.ini in the cfg folder under the
    ''' user's Documents. It reads the CAR, SKIN and TRACK lines, with the key compared in upper
    ''' case, and selects that car, skin and track. A missing folder or file leaves the #All Cars
    ''' state set by StartApp.
    ''' </summary>
    Public Sub CaricaDefault()

        Dim strPathCfg As String = ""
        Dim strShowroomStart As String = ""
        Dim strLine As String = ""
        Dim astrLine() As String
        Dim strMacchina As String = ""
        Dim strLivrea As String = ""
        Dim strCircuito As String = ""

        strPathCfg = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Assetto Corsa\cfg"
        strShowroomStart = strPathCfg & "\showroom_start.ini"

        If Directory.Exists(strPathCfg) = False OrElse File.Exists(strShowroomStart) = False Then Exit Sub

        Dim reader As IO.StreamReader = New IO.StreamReader(strShowroomStart)

        While reader.Peek >= 0

            strLine = reader.ReadLine

            astrLine = strLine.Split("=")
            ' Lines without "=", such as section headers, are skipped; a repeated key keeps its
            ' last value.
            If astrLine.Length > 1 Then
                Select Case astrLine(0).ToUpper
                    Case "CAR"
                        strMacchina = astrLine(1)
                    Case "SKIN"
                        strLivrea = astrLine(1)
                    Case "TRACK"
                        strCircuito = astrLine(1)
                End Select
            End If
        End While

        reader.Close()

        'SELEZIONA CAR E SKIN
        SelectDefaultCar(strMacchina, strLivrea)

        'SELEZIONA TRACK
        SelectComboTrack(strCircuito)

        ' When TRACK matches no entry, the first showroom is preselected, which sets
        ' strSelectedTrack through SelectedIndexChanged.
        If cbTrack.Items.Count > 0 AndAlso cbTrack.SelectedIndex = -1 Then cbTrack.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Selecting the car fires lvCars_ItemSelectionChanged, which runs ShowCarDetail and fills
    ''' lvSkins; the skin is then looked up by key in that new list. An unknown key makes Items(key)
    ''' return Nothing, and the resulting exception is caught with nothing done, so the current
    ''' selection stays.
    ''' </summary>
    Public Sub SelectDefaultCar(ByVal strCar As String, ByVal strSkin As String)

        Try
            lvCars.Items(strCar).Selected = True
            Application.DoEvents()
            lvSkins.Items(strSkin).Selected = True
            Application.DoEvents()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Exact, case-sensitive match on the combo text. With duplicates the last match wins, and with
    ''' no match the selection is left unchanged.
    ''' </summary>
    Public Sub SelectComboTrack(ByVal strTR As String)

        For i As Integer = 0 To cbTrack.Items.Count - 1
            If cbTrack.Items(i).ToString = strTR Then
                cbTrack.SelectedIndex = i
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rewrites showroom_start.ini through showroom_start.tmp, copying it line by line. Lines that
    ''' begin exactly with CAR=, SKIN= or TRACK= (upper case, no leading spaces) are replaced. The
    ''' original is then deleted and the temp file moved into its place. Other lines keep their text
    ''' and order, and keys absent from the file are not added. An I/O error is shown and yields
    ''' False.
    ''' </summary>
    Public Function CambiaFileIniAC() As Boolean

        Dim strPathCfg As String = ""
        Dim strShowroomStart As String = ""
        Dim strShowroomChange As String = ""
        Dim strLine As String

        Try
            If strSelectedCar = "" Or strSelectedSkin = "" Then
                MsgBox("No car selected.", MsgBoxStyle.Critical, "Error")
                Return False
            End If

            strPathCfg = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Assetto Corsa\cfg"
            strShowroomStart = strPathCfg & "\showroom_start.ini"
            strShowroomChange = strPathCfg & "\showroom_start.tmp"

            If Directory.Exists(strPathCfg) = False Then
                MsgBox("Path file ini not found.", MsgBoxStyle.Critical, "Error")
                Return False
            End If

            If File.Exists(strShowroomStart) = False Then
                MsgBox("File ini not found.", MsgBoxStyle.Critical, "Error")
                Return False
            End If

            Dim reader As IO.StreamReader = New IO.StreamReader(strShowroomStart)
            Dim writer As IO.StreamWriter = New IO.StreamWriter(strShowroomChange)

            While reader.Peek >= 0

                strLine = reader.ReadLine

                'SOSTITUISCE VALORI
                If Strings.Left(strLine, 4) = "CAR=" Then strLine = "CAR=" & strSelectedCar
                If Strings.Left(strLine, 5) = "SKIN=" Then strLine = "SKIN=" & strSelectedSkin
                If Strings.Left(strLine, 6) = "TRACK=" Then strLine = "TRACK=" & strSelectedTrack

                'SCRIVE NUOVO FILE INI
                writer.WriteLine(strLine)
            End While

            ' Both streams are closed before Delete and Move, so neither file is still open when
            ' it is replaced.
            reader.Close()
            writer.Close()

            'ELIMINA FILE ORIGINALE 
            File.Delete(strShowroomStart)

            'RENAME FILE TEMPORANEO
            File.Move(strShowroomChange, strShowroomStart)

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Finds the install folder. It tries the stored PathAC config value first, then the first line
    ''' of ProductName.ini beside the executable, and asks the user for a folder if neither holds
    ''' AssettoCorsa.exe. Success requires AssettoCorsa.exe in the final folder. It then deletes
    ''' that side ini, stores the path in the field and in clOpt.ConfigValues, and disables the
    ''' set-path menu item. Cancelling the dialog on a bad path returns False.
    ''' </summary>
    Public Function SetPathAC() As Boolean

        ' This local shadows the field; the field changes only through Me.strPathAC after
        ' validation.
        Dim strPathAC As String = ""
        Dim strPathConfig As String
        Dim cFileini As IO.StreamReader

        Try

            'LEGGI VALORE PATH FILE INI
            strPathAC = clOpt.ConfigValues("PathAC")
            If strPathAC = "" Then

                'SU CLOUD
                strPathConfig = Path.GetDirectoryName(Application.ExecutablePath) & "\" & Application.ProductName & ".ini"
                If File.Exists(strPathConfig) Then
                    cFileini = New IO.StreamReader(strPathConfig)
                    strPathAC = cFileini.ReadLine
                    cFileini.Close()
                End If
            End If

            'SE PATH NON E' CORRETTO CHIEDI VALORE
            If Not File.Exists(strPathAC & "\AssettoCorsa.exe") Then
                fdbMain.Description = "Please, set the AssettoCorsa Path"
                If fdbMain.ShowDialog = DialogResult.OK Then strPathAC = fdbMain.SelectedPath
            End If

            'VERIFICA PATH INDICATO
            If strPathAC.Trim = "" Then Return False
            If Not File.Exists(strPathAC & "\AssettoCorsa.exe") Then Return False

            'SE PATH INSERITO CORRETTAMENTE 
            'ELIMINA FILE INI SU CLOUD
            strPathConfig = Path.GetDirectoryName(Application.ExecutablePath) & "\" & Application.ProductName & ".ini"
            If File.Exists(strPathConfig) Then File.Delete(strPathConfig)

            'SCRIVI PATH SU VARIABILE E SU FILE DI CONFIG
            Me.strPathAC = strPathAC
            clOpt.ConfigValues("PathAC") = strPathAC
            ' Once a path has been validated, the menu item that re-runs StartApp can no longer be
            ' used.
            mnSetAssettoCorsaPath.Enabled = False

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

        Return False

    End Function

    Private Sub cbTrack_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTrack.SelectedIndexChanged

        ' The chosen entry's text, capitalised as CaricaShowroom listed it, becomes the TRACK=
        ' value.
        strSelectedTrack = cbTrack.Text

    End Sub


#End Region

#Region "PANEL LEFT RIGTH"

    Private Sub mnShowCarDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnShowCarDetails.Click
        MenagePanelCarDetails()

    End Sub

    Private Sub mnShowSkinDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnShowSkinDetails.Click
        MenagePanelSkinDetails()

    End Sub

    Private Sub cmdCarPanelLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCarPanelLeft.Click

        MenagePanelCarDetails()

    End Sub

    ''' <summary>
    ''' The button text records the state: "&lt;" means the left panel is open, so a click closes
    ''' it, and any other text opens it.
    ''' </summary>
    Public Sub MenagePanelCarDetails()

        If cmdCarPanelLeft.Text = "<" Then
            CloseCarPanelLeft()
        Else
            OpenCarPanelLeft()
        End If

    End Sub

    ''' <summary>
    ''' Column 0 of tlpCar shrinks to 15 pixels, leaving room for the toggle button. The menu check
    ''' mirrors the state and is what FormClosing saves.
    ''' </summary>
    Public Sub CloseCarPanelLeft()

        tlpCar.ColumnStyles(0).SizeType = SizeType.Absolute
        tlpCar.ColumnStyles(0).Width = 15
        cmdCarPanelLeft.Text = ">"
        ttMain.SetToolTip(cmdCarPanelLeft, "Open Car Details")

        mnShowCarDetails.Checked = False

    End Sub

    ''' <summary>
    ''' Column 0 grows to nWithPanelDetails pixels, and the arrow, tooltip and menu check flip to
    ''' the open state.
    ''' </summary>
    Public Sub OpenCarPanelLeft()

        tlpCar.ColumnStyles(0).SizeType = SizeType.Absolute
        tlpCar.ColumnStyles(0).Width = nWithPanelDetails
        cmdCarPanelLeft.Text = "<"
        ttMain.SetToolTip(cmdCarPanelLeft, "Close Car Details")

        mnShowCarDetails.Checked = True

    End Sub

    Private Sub cmdCarPanelRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCarPanelRight.Click
        MenagePanelSkinDetails()

    End Sub

    Public Sub MenagePanelSkinDetails()

        ' The right panel mirrors the left with the arrows reversed: ">" means column 2 is open.
        If cmdCarPanelRight.Text = ">" Then
            CloseCarPanelRight()
        Else
            OpenCarPanelRight()
        End If

    End Sub

    ''' <summary>
    ''' Same as CloseCarPanelLeft, but for column 2 of tlpCar with the "&lt;" arrow.
    ''' </summary>
    Public Sub CloseCarPanelRight()

        tlpCar.ColumnStyles(2).SizeType = SizeType.Absolute
        tlpCar.ColumnStyles(2).Width = 15
        cmdCarPanelRight.Text = "<"
        ttMain.SetToolTip(cmdCarPanelRight, "Open Skin Details")

        mnShowSkinDetails.Checked = False

    End Sub

    Public Sub OpenCarPanelRight()

        tlpCar.ColumnStyles(2).SizeType = SizeType.Absolute
        tlpCar.ColumnStyles(2).Width = nWithPanelDetails
        cmdCarPanelRight.Text = ">"
        ttMain.SetToolTip(cmdCarPanelRight, "Close Skin Details")

        mnShowSkinDetails.Checked = True

    End Sub


#End Region

#Region "OPERATIONS"

    ''' <summary>
    ''' The context menus and the main menu route to the same four operations, each acting on the
    ''' current selection fields.
    ''' </summary>
    Private Sub tsmiOOpenCarFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiOOpenCarFolder.Click

        OpenCarFolder(strSelectedCar)

    End Sub

    Private Sub tsmiOOpenSkinFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiOOpenSkinFolder.Click

        OpenSkinFolder(strSelectedSkin)

    End Sub

    Private Sub tsmiORemoveCar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiORemoveCar.Click

        DeleteCarFolder(strSelectedCar)

    End Sub

    Private Sub tsmiORemoveSkin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiORemoveSkin.Click

        DeleteSkinFolder(strSelectedSkin)

    End Sub


    Private Sub tsmiOpenCarFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiOpenCarFolder.Click

        OpenCarFolder(strSelectedCar)

    End Sub

    Private Sub tmsiRemoveCar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmsiRemoveCar.Click

        DeleteCarFolder(strSelectedCar)

    End Sub

    Private Sub tmsiOpenSkinFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmsiOpenSkinFolder.Click

        OpenSkinFolder(strSelectedSkin)

    End Sub

    Private Sub tmsiDeleteSkin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmsiRemoveSkin.Click

        DeleteSkinFolder(strSelectedSkin)

    End Sub

    ''' <summary>
    ''' An empty name means no car is selected, which is the state CloseCar leaves.
    ''' </summary>
    Public Sub OpenCarFolder(ByVal strName As String)

        Dim strPath As String = ""

        If strName = "" Then
            MsgBox("No selected cars.", MsgBoxStyle.Critical, "Error")
        Else
            strPath = strPathAC & "\content\cars\" & strName
            OpenPath(strPath)
        End If

    End Sub

    ''' <summary>
    ''' The skin's path needs its car, taken from the row's foldercar column; a name not found in
    ''' dttSkins does nothing.
    ''' </summary>
    Public Sub OpenSkinFolder(ByVal strSkinName As String)

        Dim strPath As String = ""

        If strSkinName = "" Then
            MsgBox("No selected skins.", MsgBoxStyle.Critical, "Error")
        Else
            Dim dtrS As Data.DataRow = Nothing
            Dim adtrS() As Data.DataRow

            adtrS = dttSkins.Select("folder='" & strSkinName.Replace("'", "''") & "'")

            If adtrS.Length = 0 Then Exit Sub
            dtrS = adtrS(0)

            strPath = strPathAC & "\content\cars\" & dtrS("foldercar").ToString & "\skins\" & strSkinName
            OpenPath(strPath)
        End If

    End Sub

    ''' <summary>
    ''' An existing folder is handed to the shell to open; anything else only produces a message.
    ''' </summary>
    Public Sub OpenPath(ByVal strPath As String)

        If Directory.Exists(strPath) Then
            Process.Start(strPath)
        Else
            MsgBox("Path '" & strPath & "' not found.", MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    ''' <summary>
    ''' A car's last skin is not deleted alone. When dttSkins has one row, the whole car goes
    ''' through DeleteCarFolder with its own prompt, consistent with CaricaDttAuto listing no car
    ''' without a skin folder. Otherwise, after confirmation, the list item, preview and livery
    ''' image are released, the folder is deleted, and ShowCarDetail reloads the car's skins.
    ''' </summary>
    Public Sub DeleteSkinFolder(ByVal strSkinName As String)

        Dim strPathSkin As String = ""

        If strSkinName = "" Then
            MsgBox("No selected skins.", MsgBoxStyle.Critical, "Error")
        Else
            Dim dtrS As Data.DataRow = Nothing
            Dim adtrS() As Data.DataRow

            adtrS = dttSkins.Select("folder='" & strSkinName.Replace("'", "''") & "'")

            If adtrS.Length = 0 Then Exit Sub
            dtrS = adtrS(0)

            'SE UNICA SKIN DELLA CARROZZERIA, CANCELLA LA CARROZZERIA
            If dttSkins.Rows.Count = 1 Then
                DeleteCarFolder(dtrS("foldercar").ToString)
            Else
                strPathSkin = strPathAC & "\content\cars\" & dtrS("foldercar").ToString & "\skins\" & strSkinName

                If MsgBox("Are you sure to remove the skin '" & strSkinName & "' ?" & vbCrLf & vbCrLf & "WARNING: The skin will be deleted from your disk and you can not undo the operation ", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Remove Skin") = MsgBoxResult.Yes Then
                    'ELIMINA DA LISTA
                    lvSkins.Items(strSkinName).Remove()
                    'RILASCIA IMMAGINE PREVIEW
                    pbPreview.Image.Dispose()
                    pbPreview.Image = Nothing
                    'RILASCIA LIVERY
                    If ilSkins.Images(strSkinName) IsNot Nothing Then ilSkins.Images(strSkinName).Dispose()
                    'CANCELLA SKIN
                    DeletePath(strPathSkin)

                    'RICARICA ELENCO SKIN
                    ShowCarDetail(dtrS("foldercar").ToString)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the car folder, then removes its list item and dttCars rows so
    ''' no later filter brings it back. Only a "No" answer cancels the deletion.
    ''' </summary>
    Public Sub DeleteCarFolder(ByVal strName As String)

        Dim strPath As String = ""

        If strName = "" Then
            MsgBox("No selected cars.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        If MsgBox("Are you sure to remove the car '" & strName & "' ?" & vbCrLf & vbCrLf & "WARNING: The car will be deleted from your disk and you can not undo the operation", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Remove Car") = MsgBoxResult.No Then Exit Sub

        strPath = strPathAC & "\content\cars\" & strName

        DeletePath(strPath)

        'TOLGO DALL'ELENCO DELLE AUTO
        ' Also from the cars table, so no later brand or search lists it; the item may be hidden.
        lvCars.Items.RemoveByKey(strName)
        For Each dtrS As Data.DataRow In dttCars.Select("folder='" & strName.Replace("'", "''") & "'")
            dttCars.Rows.Remove(dtrS)
        Next

        'CHIUDO CAR AL RIENTRO DELLA SELEZIONE NELLA LIST
        CloseCar()

        ' This counts lvCars, the filtered view, so emptying one brand's list also triggers the
        ' full reload.
        If lvCars.Items.Count = 0 Then
            'RICARICO SE NON CE PIU' NESSUNA AUTO
            RefreshAC()
        End If

    End Sub

    ''' <summary>
    ''' Resets the selection and the car and skin panels; lvCars, dttCars and dttSkins are left as
    ''' they are.
    ''' </summary>
    Public Sub CloseCar()

        'SVUOTO TUTTO SULLA MACCHINA INFO PER CARICARE IL FILE DI RETURNO NON TROVATO
        lbCarName.Text = ""
        pbPreview.Image = Nothing
        lvSkins.Items.Clear()
        strSelectedCar = ""
        strSelectedSkin = ""
        strSelectedBrand = ""
        lvCarDetails.Items.Clear()
        lvSkinDetails.Items.Clear()

    End Sub

    ''' <summary>
    ''' Recursive delete after a one-second pause with message pumping on both sides. A failure is
    ''' reported in a message and never rethrown, so callers carry on.
    ''' </summary>
    Public Sub DeletePath(ByVal strPath As String)

        tsslMain.Text = "Deleting .... "

        Try
            If Directory.Exists(strPath) Then
                Application.DoEvents()
                System.Threading.Thread.Sleep(1000)
                Application.DoEvents()
                Directory.Delete(strPath, True)
            Else
                MsgBox("Path '" & strPath & "' not found.", MsgBoxStyle.Critical, "Error")
            End If
        Catch ex As Exception
            MsgBox("There was a problem to delete the path. You must delete manually the folder.", MsgBoxStyle.Critical)
        End Try

        tsslMain.Text = ""

    End Sub

#End Region

#Region "MENU"

    Private Sub mnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExit.Click

        ' Closing goes through FormClosing, which saves the preferences.
        Me.Close()

    End Sub

    Private Sub mnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnRefresh.Click
        ' Full reload: lists, tables, selection and track combo are rebuilt from disk.
        RefreshAC()

    End Sub

    Private Sub mnSetAssettoCorsaPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSetAssettoCorsaPath.Click

        ' Re-runs the whole startup, including the folder dialog when the stored path lacks
        ' AssettoCorsa.exe.
        StartApp()

    End Sub

    Private Sub mnOpenCarFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnOpenCarFolder.Click

        OpenCarFolder(strSelectedCar)

    End Sub

    Private Sub mnDeleteCar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDeleteCarFolder.Click

        DeleteCarFolder(strSelectedCar)

    End Sub

    Private Sub mnOpenSkinFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnOpenSkinFolder.Click

        OpenSkinFolder(strSelectedSkin)

    End Sub

    Private Sub mnDeleteSkin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDeleteSkinFolder.Click

        DeleteSkinFolder(strSelectedSkin)

    End Sub

    Private Sub mnAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAbout.Click

        ' A new About form each time, shown modally.
        Dim frmAbout As New frmACShowroom_About

        frmAbout.ShowDialog()

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        SearchCars(edSearch.Text)

    End Sub

    ''' <summary>
    ''' Clears the brand selection (whose handler then leaves the car list alone), adds the query to
    ''' the autocomplete source, and lists cars whose name, brand or description contains the text.
    ''' LIKE treats * and % as wildcards and compares case-insensitively by default, e.g. "ab"
    ''' matches "Cabrio". strSelectedBrand is kept for cmdClearSearch.
    ''' </summary>
    Public Sub SearchCars(ByVal strSearch As String)

        lvBrands.SelectedItems.Clear()
        edSearch.AutoCompleteCustomSource.Add(edSearch.Text)
        FillListViewCars("name like '%" & strSearch.Replace("'", "''") & "%' OR brand like '%" & strSearch.Replace("'", "''") & "%' OR description like '%" & strSearch.Replace("'", "''") & "%'")

    End Sub

    Private Sub cmdClearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearSearch.Click

        edSearch.Text = ""
        ' Restores the brand filter that was active before the search.
        ShowCars(strSelectedBrand)

    End Sub

    ''' <summary>
    ''' Replaces lvCars with the dttCars rows that match a DataTable filter expression. Each item is
    ''' keyed by folder name and uses the ilCars thumbnail of the same key, or #nopreview. DoEvents
    ''' runs every 10 rows.
    ''' </summary>
    Public Sub FillListViewCars(ByVal strWhere As String)

        Dim nCount As Integer = 0

        lvCars.Clear()
        For Each dtrS As Data.DataRow In dttCars.Select(strWhere)
            tsslMain.Text = "Loading Car ... '" & dtrS("name").ToString & "'"
            nCount += 1
            If nCount = 10 Then
                Application.DoEvents()
                nCount = 0
            End If

            ' Looking up an absent key in an ImageList returns Nothing, which marks a car without
            ' a thumbnail.
            If ilCars.Images.Item(dtrS.Item("folder").ToString) Is Nothing Then
                lvCars.Items.Add(dtrS.Item("folder").ToString, dtrS.Item("name").ToString, "#nopreview")
            Else
                lvCars.Items.Add(dtrS.Item("folder").ToString, dtrS.Item("name").ToString, dtrS.Item("folder").ToString)
            End If
        Next

        tsslMain.Text = ""

    End Sub

    Private Sub edSearch_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edSearch.KeyUp

        ' Enter runs the same search as the search button.
        If e.KeyCode = Keys.Enter Then
            SearchCars(edSearch.Text)
        End If

    End Sub

    ''' <summary>
    ''' The top-level menus drop down on hover, as well as on click.
    ''' </summary>
    Private Sub mnFile_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnFile.MouseHover
        mnFile.ShowDropDown()
    End Sub

    Private Sub mnEdit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnEdit.MouseHover
        mnEdit.ShowDropDown()
    End Sub

    Private Sub mnView_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnView.MouseHover
        mnView.ShowDropDown()
    End Sub

    Private Sub mnHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnHelp.MouseHover
        mnHelp.ShowDropDown()
    End Sub

#End Region

End Class
End Namespace
