' Sets up and lays out the editor window, opens its data file, and pre-selects what it should
' show. Load runs in a fixed order: size the form to its parent, lay out the controls, fill the
' lists, open or create the database, then apply showMode and showParamsExtra. showMode picks
' which option button gets clicked. showParamsExtra then picks combo items inside that view.
' Activated and FormClosed keep this window's toolbar button in frmMDI in step with the window,
' keyed by the file path plus either the file name or the caption.
Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    Friend Sub frmPP_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' With no file name yet, the caption stands in for it. The button key stays distinct for
        ' an editor that is still unsaved.
        If CurrDBFileName = "" Then
            frmMDI.ActivateToolButton(CurrDBFilePath, Text)
        Else
            frmMDI.ActivateToolButton(CurrDBFilePath, CurrDBFileName)
        End If
    End Sub

    Private Sub frmPP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Detaching the combo and tab handlers first stops them from firing on controls that are
        ' being torn down.
        RemoveEventHandlers()
        ' Mono brings the next editor to the front before this runs, so this one is made current
        ' for its own button to go, and the front one is made current after.
        frmPP_Activated(sender, e)
        frmMDI.ToolStripDeleteCurrent()
        frmMDI.frmMDI_MdiChildActivate(sender, e)
    End Sub

    Private Sub frmPP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FitChildForm()
        AdjustControlsNEW2()
        PopulateArraysAndControls()

        ' Dir returns the bare file name when the file exists. A case-insensitive match on that
        ' name shows the file is present before the data tier is built. A missing file leaves
        ' objDT as it was, and loading continues.
        If CurrDBFilePath <> "" And CurrDBFileName <> "" Then
            If LCase(Dir(CurrDBFilePath & "\" & CurrDBFileName)) = LCase(CurrDBFileName) Then
                objDT = New DataTierAccess(CurrDBFilePath, CurrDBFileName)
                SetFormCaption()
            End If
        End If
        If CurrDBFileName = "" Then
            ' Only an editor with no file name tries to create a new database. If objDT is still
            ' Nothing afterward, no usable store exists.
            If objDT Is Nothing Then CreateNewPPmdb()
            ' Close is posted with BeginInvoke so it runs after Load returns, not from inside the
            ' Load handler. Exit Sub skips the view selection and leaves FormLoaded unset.
            If objDT Is Nothing Then BeginInvoke(New MethodInvoker(AddressOf Close)) : Exit Sub
        End If

        ' The option button is clicked before the extra parameters are applied. This way the
        ' combos being set belong to the view that is already chosen.
        If showMode > 0 Then
            LoadByShowMode()
        End If
        If showParamsExtra <> "" Then
            LoadByParamsExtra()
        End If

        FormLoaded = True
        Me.Show()
    End Sub

    ''' <summary>
    ''' It removes first so that repeated calls leave each handler attached only once. RemoveHandler
    ''' on a handler that is not attached does nothing.
    ''' </summary>
    Public Sub AddEventHandlers()
        RemoveEventHandlers()
        AddHandler cmbDL1.SelectedIndexChanged, AddressOf cmbDL1_SelectedIndexChanged
        AddHandler cmbDL2.SelectedIndexChanged, AddressOf cmbDL2_SelectedIndexChanged
        AddHandler cmbDL3.SelectedIndexChanged, AddressOf cmbDL3_SelectedIndexChanged
        AddHandler cmbDasaSys.SelectedIndexChanged, AddressOf cmbDasaSys_SelectedIndexChanged
        AddHandler cmbHouse.SelectedIndexChanged, AddressOf cmbHouse_SelectedIndexChanged
        AddHandler cmbPlanet.SelectedIndexChanged, AddressOf cmbPlanet_SelectedIndexChanged
        AddHandler cmbLagna.SelectedIndexChanged, AddressOf cmbLagna_SelectedIndexChanged
        AddHandler cmbLordOf.SelectedIndexChanged, AddressOf cmbLagnesh_SelectedIndexChanged
        AddHandler cmbNavamsa.SelectedIndexChanged, AddressOf cmbNavamsa_SelectedIndexChanged
        AddHandler cmbRasi.SelectedIndexChanged, AddressOf cmbRasi_SelectedIndexChanged
        AddHandler tabLanguages.SelectedIndexChanged, AddressOf tabLanguages_SelectedIndexChanged
    End Sub

    Private Sub RemoveEventHandlers()
        RemoveHandler cmbDL1.SelectedIndexChanged, AddressOf cmbDL1_SelectedIndexChanged
        RemoveHandler cmbDL2.SelectedIndexChanged, AddressOf cmbDL2_SelectedIndexChanged
        RemoveHandler cmbDL3.SelectedIndexChanged, AddressOf cmbDL3_SelectedIndexChanged
        RemoveHandler cmbDasaSys.SelectedIndexChanged, AddressOf cmbDasaSys_SelectedIndexChanged
        RemoveHandler cmbHouse.SelectedIndexChanged, AddressOf cmbHouse_SelectedIndexChanged
        RemoveHandler cmbPlanet.SelectedIndexChanged, AddressOf cmbPlanet_SelectedIndexChanged
        RemoveHandler cmbLagna.SelectedIndexChanged, AddressOf cmbLagna_SelectedIndexChanged
        RemoveHandler cmbLordOf.SelectedIndexChanged, AddressOf cmbLagnesh_SelectedIndexChanged
        RemoveHandler cmbNavamsa.SelectedIndexChanged, AddressOf cmbNavamsa_SelectedIndexChanged
        RemoveHandler cmbRasi.SelectedIndexChanged, AddressOf cmbRasi_SelectedIndexChanged
        RemoveHandler tabLanguages.SelectedIndexChanged, AddressOf tabLanguages_SelectedIndexChanged
    End Sub

    Sub LoadByParamsExtra()
        ' Split on a non-empty string gives at least one element. Since Load calls this only when
        ' showParamsExtra is not empty, ars(0) exists here, though CInt still needs it to be
        ' numeric.
        Dim ars() As String = Split(showParamsExtra, ",")
        If ars.Length > 0 Then
            Select Case showMode
                Case enumPPTables.None, Nothing
                    ''
                Case enumPPTables.HousePredictions
                    ' The first value is a 1-based house number. For example, "5" selects index 4.
                    cmbHouse.SelectedIndex = CInt(ars(0)) - 1
                    cmbRasi.SelectedIndex = 0
                Case enumPPTables.PlanetPredictions
                    ' Here the value is passed as a value to find in the combo, not used as an
                    ' index as in the house case above.
                    SelectComboItemIfFound(cmbPlanet, CInt(ars(0)), True)
                    cmbHouse.SelectedIndex = 0
                    cmbRasi.SelectedIndex = 0
                Case enumPPTables.LagnaPredictions
                    SelectComboItemIfFound(cmbLagna, CInt(ars(0)), True)
                    cmbPlanet.SelectedIndex = 0
                    cmbHouse.SelectedIndex = 0 : cmbRasi.SelectedIndex = 0
                    ' Lagna and Navamsa are the only views that call FetchRowData2 directly here
                    ' after setting their combos.
                    FetchRowData2()
                Case enumPPTables.LagneshaPredictions
                    SelectComboItemIfFound(cmbLordOf, CInt(ars(0)), True)
                    cmbPlanet.SelectedIndex = 0
                    cmbHouse.SelectedIndex = 0 : cmbRasi.SelectedIndex = 0
                ' For Navamsa, up to three values are read in order: navamsa, planet, house. For
                ' example, "3,7,2" selects navamsa 3, planet 7 and house 2. Any value left out
                ' resets that combo to its first item.
                Case enumPPTables.NavamsaPredictions
                    SelectComboItemIfFound(cmbNavamsa, CInt(ars(0)), True)
                    If ars.Length > 1 Then
                        SelectComboItemIfFound(cmbPlanet, CInt(ars(1)), True)
                    Else
                        cmbPlanet.SelectedIndex = 0
                    End If
                    If ars.Length > 2 Then
                        ' AutoSelectRasi runs only when SelectComboItemIfFound returns a value
                        ' above zero. Otherwise the rasi combo keeps whatever it held.
                        If SelectComboItemIfFound(cmbHouse, CInt(ars(2)), True) > 0 Then AutoSelectRasi()
                    Else
                        cmbHouse.SelectedIndex = 0 : cmbRasi.SelectedIndex = 0
                    End If
                    FetchRowData2()
                Case enumPPTables.VimDasaPredictions
                    SelectComboItemIfFound(cmbDL1, CInt(ars(0)), True)
                    cmbLordOf.SelectedIndex = 0
                    cmbDL2.SelectedIndex = 0
                    cmbNavamsa.SelectedIndex = 0
                ' Both dasa systems share one path: the first value picks the DL1 item, and DL2
                ' and DL3 go back to their first items.
                Case enumPPTables.YoginiDasaPredictions,
                     enumPPTables.LKDasaPredictions
                    SelectComboItemIfFound(cmbDL1, CInt(ars(0)), True)
                    cmbDL2.SelectedIndex = 0
                    cmbDL3.SelectedIndex = 0
                Case enumPPTables.PanchangPredictions
                    SelectComboItemIfFound(cmbPlanet, CInt(ars(0)), True)
                    ' Panchang takes only the planet value, then refreshes its parameter values.
                    PopulatePanchangParamValues()
            End Select
        End If
    End Sub

    Sub LoadByShowMode()
        ' PerformClick raises each option button's Click handler, as a user click would. Modes
        ' with no case here, such as None, leave the current view as it is.
        Select Case showMode
            Case enumPPTables.None, Nothing
                ''
            Case enumPPTables.HousePredictions
                optHousePred.PerformClick()
            Case enumPPTables.PlanetPredictions
                optPlanetPred.PerformClick()
            Case enumPPTables.LagnaPredictions
                optLagnaPred.PerformClick()
            Case enumPPTables.LagneshaPredictions
                optLagneshPred.PerformClick()
            Case enumPPTables.NavamsaPredictions
                optNavamsaPred.PerformClick()
            Case enumPPTables.AspectsNAssociations
                optAspectsPred.PerformClick()
            Case enumPPTables.VimDasaPredictions
                optVimDasaPred.PerformClick()
            Case enumPPTables.YoginiDasaPredictions
                optYoginiDasaPred.PerformClick()
            Case enumPPTables.LKDasaPredictions
                optLKDasaPred.PerformClick()
            Case enumPPTables.PanchangPredictions
                optPanchang.PerformClick()
        End Select
    End Sub

#Region "Housekeeping / Controls Layout Codes"

    Private Sub FitChildForm()
        ' The form fills its parent's client area and sits at its top-left corner. Without a
        ' parent it keeps its own size.
        If Parent IsNot Nothing Then
            Size = Parent.ClientSize
        End If
        Top = 0 : Left = 0
    End Sub

    Private Sub AdjustControlsNEW2()
        With pnlTop1
            .Dock = DockStyle.None : .BackColor = Color.FromArgb(200, 200, 200)
            ' A 10-pixel strip across the top. pnlTables starts directly below it at Top 10, with
            ' a height of 40, so the grid panel starts at 50.
            .Left = 0 : .Top = 0 : .Height = 10 : .Width = Me.ClientSize.Width
            .BringToFront()
        End With
        With tbs1
            .Dock = DockStyle.None : .BackColor = Color.FromArgb(200, 200, 200)
            .BringToFront()
            .Left = 100 : .Top = 0
        End With
        With pnlTables
            .Dock = DockStyle.None : .Left = 0 : .Top = pnlTop1.Top + pnlTop1.Height : .Width = Me.ClientSize.Width : .Height = 40
            .BackColor = Color.FromArgb(100, 100, 100)
        End With
        With pnlDataGrid
            ' The list area takes 30% of the client width, rounded by CInt. A width of 1000 gives
            ' 300, and the grid then gets 290 after 5-pixel margins on each side.
            .Dock = DockStyle.None : .Left = 0 : .Top = pnlTables.Top + pnlTables.Height : .Width = CInt(Me.ClientSize.Width * 0.3) : .Height = Me.ClientSize.Height - .Top
        End With
        With dg1
            .Left = 5 : .Top = 5
            .Width = pnlDataGrid.Width - .Left - .Left
            .Height = pnlDataGrid.Height - .Top - .Top
        End With
        With tbsRight
            ' tbsRight is 1 pixel wide and pinned to the right edge. vs2 is placed just left of it
            ' below.
            .Dock = DockStyle.None : .Top = pnlTables.Top + pnlTables.Height : .Width = 1 : .Height = Me.ClientSize.Height - .Top
            .Left = Me.ClientSize.Width - .Width
        End With
        With pnlImport
            .Dock = DockStyle.None : .Top = 1
            ' The import panel copies the size of tabClients, so tabClients must already have its
            ' final size at this point.
            .Width = tabClients.Width : .Height = tabClients.Height : .Left = 1
        End With
        With dgImport
            .Left = 5 : .Top = 5
            .Width = pnlImport.Width - .Left - .Left
            .Height = pnlImport.Height - .Top - .Top
        End With
        With lblWait
            .Left = dgImport.Left : .Top = pnlDataGrid.Height / 2 - 50
            .Width = dgImport.Width : .Height = 50
            .Text = "Fetching suggestions," & vbNewLine & "Please wait ..."
        End With
        With vs1
            .Left = pnlDataGrid.Left + pnlDataGrid.Width : .Top = pnlDataGrid.Top : .Width = 5 : .Height = pnlDataGrid.Height
        End With
        With vs2
            .Top = vs1.Top : .Width = vs1.Width : .Height = vs1.Height
            .Left = tbsRight.Left - .Width
        End With
        With pnlTableControls
            .Dock = DockStyle.None
            .BackColor = Color.Orange : .Top = pnlDataGrid.Top : .Height = 60
            ' The orange controls panel spans the gap between the two splitters vs1 and vs2. It
            ' starts 1 pixel past vs1.
            .Left = vs1.Left + vs1.Width + 1 : .Width = vs2.Left - .Left
        End With
        With lblMissingRecords
            ' Anchored to the panel's bottom-right corner with a 10-pixel margin. This uses the
            ' label's current size.
            .Top = pnlTableControls.Height - .Height - 10 : .Left = pnlTableControls.Width - .Width - 10
            .Cursor = Cursors.Hand
        End With
        With pnlBott
            .Dock = DockStyle.None : .BackColor = Color.Orange : .BringToFront()
            .Left = pnlDataGrid.Left + pnlDataGrid.Width : .Top = Me.ClientSize.Height - .Height : .Width = Me.ClientSize.Width - .Left
            ' These two assignments replace the Left and Width set on the line above. The bottom
            ' panel therefore ends up aligned with pnlTableControls, and only its Top depends on
            ' its own Height.
            .Left = pnlTableControls.Left : .Width = pnlTableControls.Width
        End With
        With tabLanguages
            .Dock = DockStyle.None
            .Left = pnlTableControls.Left + 10
            .Top = pnlTableControls.Top + pnlTableControls.Height + 10
            .Width = pnlTableControls.Width - 20
            ' The language tabs fill the space between the controls panel and the bottom panel,
            ' with 10-pixel margins.
            .Height = pnlBott.Top - .Top - 10
            .Font = Me.Font
        End With
        With txtDefinition
            .Dock = DockStyle.None
            .Left = tabLanguages.Left + 10
            ' Placement uses the tab page that exists at this moment. The pages are replaced
            ' further down in this method.
            .Top = tabLanguages.Top + tabLanguages.SelectedTab.Top + 10
            .Width = tabLanguages.Width - 20
            .Height = tabLanguages.SelectedTab.Height - 20
            Dim fnt As New Font(.Font.FontFamily, 14, FontStyle.Regular)
            .Font = fnt
            .BringToFront()
        End With
        With dg1
            .AllowUserToAddRows = False : .AllowUserToDeleteRows = False
            ' A one-row placeholder table with the columns "#", "Name" and "%" fills the grid
            ' until real data is loaded.
            Dim dt1 As New DataTable : dt1.Columns.Add("#") : dt1.Columns.Add("Name") : dt1.Columns.Add("%")
            Dim row As System.Data.DataRow = dt1.NewRow()
            row(0) = "House Predictions" : row(1) = "House Predictions" : row(2) = "0" : dt1.Rows.Add(row)
            .DataSource = dt1
        End With

        chkImport.Width = 50

        Dim tp1 As Integer = 1
        ' The nine option buttons share the panel width left after chkImport. For example, a width
        ' of 950 gives (950 - 50) \ 9 = 100. The buttons then start at 1, 101, …, 801, and
        ' chkImport starts at 901 with a width of 48.
        Dim wd1 As Integer = (pnlTables.Width - chkImport.Width) \ 9
        Dim ht1 As Integer = pnlTables.Height - 2
        optHousePred.SetBounds(1, tp1, wd1, ht1)
        optPlanetPred.SetBounds(optHousePred.Left + optHousePred.Width, tp1, wd1, ht1)
        optLagnaPred.SetBounds(optPlanetPred.Left + optPlanetPred.Width, tp1, wd1, ht1)
        optLagneshPred.SetBounds(optLagnaPred.Left + optLagnaPred.Width, tp1, wd1, ht1)
        optNavamsaPred.SetBounds(optLagneshPred.Left + optLagneshPred.Width, tp1, wd1, ht1)
        optPanchang.SetBounds(optNavamsaPred.Left + optNavamsaPred.Width, tp1, wd1, ht1)
        optVimDasaPred.SetBounds(optPanchang.Left + optPanchang.Width, tp1, wd1, ht1)
        optYoginiDasaPred.SetBounds(optVimDasaPred.Left + optVimDasaPred.Width, tp1, wd1, ht1)
        optLKDasaPred.SetBounds(optYoginiDasaPred.Left + optYoginiDasaPred.Width, tp1, wd1, ht1)
        chkImport.SetBounds(optLKDasaPred.Left + optLKDasaPred.Width, tp1, chkImport.Width - 2, ht1)
        ' chkClients is placed using its width before this call, then resized to half a button
        ' width.
        chkClients.SetBounds(pnlTables.Width - chkClients.Width - chkImport.Width - 2, tp1 * 1, wd1 \ 2, ht1)

        optHousePred.Text = "House"
        optPlanetPred.Text = "Planet"
        optLagnaPred.Text = "Lagna"
        optLagneshPred.Text = "Lagnesh"
        optNavamsaPred.Text = "Navamsa"
        optVimDasaPred.Text = "Vim. Dasa"
        optYoginiDasaPred.Text = "Yogini Dasa"
        optLKDasaPred.Text = "Lal-Kitab Dasa"

        With tabLanguages
            .TabPages.Clear()
            ' All designer tab pages are replaced by one page. Its caption tells the user which
            ' input languages and wording rules apply.
            .TabPages.Add(1, "Type in any language : English/हिन्दी/ગુજરાતી/मराठी, Notes : multiple spaces will be ignored • Gender specific sentences should not be used")
        End With

        ' The splitters are raised last so that none of the panels placed above cover them.
        vs1.BringToFront() : vs2.BringToFront()
    End Sub

#End Region

End Class
