' Lets the user pick a prediction table, filter its records with combo boxes, and save or delete
' one record's definition. OpenTable drives a table switch in order: AdjustTableControls shows and
' lays out the filters, the combos are filled, the grid dg1 is loaded, and then ResizeGridColumns
' sets its column widths. GetCurrentValues copies the combo selections into the shared fields cp,
' cl, cloh, cn, ch and cr. GetWhereClause calls it, while GetColumnValues only reads the fields,
' so they must be refreshed first. Each prediction table stores into the single table "AllinOne",
' with rows told apart by a tableID column holding the numeric value of CurrTbName.
Option Explicit On

Imports System.IO.FileStream
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Security.Permissions
Imports System.Data.OleDb

Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides every filter label and combo, resets their default captions and enables the combos,
    ''' then shows only the ones the chosen table uses. It places them left to right, each combo
    ''' under its label, with the next pair starting 10 pixels past the previous combo's right edge.
    ''' For example, cmbHouse at Left 10 with Width 120 puts lblRasi and cmbRasi at Left 140.
    ''' </summary>
    Private Sub AdjustTableControls(ByVal tbName As enumPPTables)

        lblPlanet.Visible = False
        lblPI.Visible = False
        cmbPlanet.Visible = False
        lblLagna.Visible = False
        lblPIV.Visible = False
        cmbLagna.Visible = False
        lblLordOf.Visible = False
        cmbLordOf.Visible = False
        lblNavamsa.Visible = False
        cmbNavamsa.Visible = False
        lblHouse.Visible = False
        cmbHouse.Visible = False
        lblRasi.Visible = False
        cmbRasi.Visible = False
        ' The captions are reset on every call because LagneshaPredictions and VimDasaPredictions
        ' overwrite them, and a later table would otherwise keep "In" or "in House :".
        lblHouse.Text = "House"
        lblRasi.Text = "Rasi"
        lblLordOf.Text = "Lord of :"
        lblNavamsa.Text = "&Navamsa"


        lblDasaSys.Visible = False
        lblDL1.Visible = False
        lblDL2.Visible = False
        lblDL3.Visible = False
        lblDL4.Visible = False
        cmbDasaSys.Visible = False
        cmbDL1.Visible = False
        cmbDL2.Visible = False
        cmbDL3.Visible = False
        cmbDL4.Visible = False

        cmbPlanet.Enabled = True
        cmbLagna.Enabled = True
        cmbLordOf.Enabled = True
        cmbNavamsa.Enabled = True
        cmbHouse.Enabled = True
        cmbRasi.Enabled = True
        Select Case tbName

            Case enumPPTables.HousePredictions
                lblHouse.Visible = True
                cmbHouse.Visible = True
                lblRasi.Visible = True
                cmbRasi.Visible = True

                lblHouse.Left = 10
                cmbHouse.Left = lblHouse.Left

                lblRasi.Left = cmbHouse.Left + cmbHouse.Width + 10
                cmbRasi.Left = lblRasi.Left

            Case enumPPTables.PlanetPredictions
                lblPlanet.Visible = True
                cmbPlanet.Visible = True
                lblHouse.Visible = True
                cmbHouse.Visible = True
                lblRasi.Visible = True
                cmbRasi.Visible = True

                lblPlanet.Left = 10
                cmbPlanet.Left = lblPlanet.Left

                lblHouse.Left = cmbPlanet.Left + cmbPlanet.Width + 10
                cmbHouse.Left = lblHouse.Left

                lblRasi.Left = cmbHouse.Left + cmbHouse.Width + 10
                cmbRasi.Left = lblRasi.Left

            Case enumPPTables.LagnaPredictions
                lblLagna.Visible = True
                lblPlanet.Visible = True
                lblHouse.Visible = True
                lblRasi.Visible = True

                cmbLagna.Visible = True
                cmbPlanet.Visible = True
                cmbHouse.Visible = True
                cmbRasi.Visible = True

                lblLagna.Left = 10
                cmbLagna.Left = lblLagna.Left

                lblPlanet.Left = cmbLagna.Left + cmbLagna.Width + 10
                cmbPlanet.Left = lblPlanet.Left

                lblHouse.Left = cmbPlanet.Left + cmbPlanet.Width + 10
                cmbHouse.Left = lblHouse.Left

                lblRasi.Left = cmbHouse.Left + cmbHouse.Width + 10
                cmbRasi.Left = lblRasi.Left

            Case enumPPTables.LagneshaPredictions
                lblLordOf.Visible = True
                cmbLordOf.Visible = True
                lblPlanet.Visible = True
                cmbPlanet.Visible = True
                lblHouse.Visible = True
                cmbHouse.Visible = True
                lblRasi.Visible = True
                cmbRasi.Visible = True

                lblLordOf.Left = 10
                cmbLordOf.Left = lblLordOf.Left

                lblPlanet.Left = cmbLordOf.Left + cmbLordOf.Width + 10
                cmbPlanet.Left = lblPlanet.Left

                lblHouse.Left = cmbPlanet.Left + cmbPlanet.Width + 10
                cmbHouse.Left = lblHouse.Left
                lblHouse.Text = "In"

                lblRasi.Left = cmbHouse.Left + cmbHouse.Width + 10
                cmbRasi.Left = lblRasi.Left
                lblRasi.Text = "In Rasi"

            Case enumPPTables.NavamsaPredictions
                lblNavamsa.Visible = True
                cmbNavamsa.Visible = True
                lblPlanet.Visible = True
                cmbPlanet.Visible = True
                lblHouse.Visible = True
                cmbHouse.Visible = True
                lblRasi.Visible = True
                cmbRasi.Visible = True

                lblNavamsa.Left = 10
                cmbNavamsa.Left = lblNavamsa.Left

                lblPlanet.Left = cmbNavamsa.Left + cmbNavamsa.Width + 10
                cmbPlanet.Left = lblPlanet.Left

                lblHouse.Left = cmbPlanet.Left + cmbPlanet.Width + 10
                cmbHouse.Left = lblHouse.Left

                lblRasi.Left = cmbHouse.Left + cmbHouse.Width + 10
                cmbRasi.Left = lblRasi.Left


            ' This table reuses cmbLordOf and cmbNavamsa as house pickers for the first and second
            ' dasa lords. The rows take their Top from lblHouse and cmbLagna so they sit on the
            ' same line as other tables' filters. The extra 20-pixel gap sets apart the two lord
            ' and house pairs.
            Case enumPPTables.VimDasaPredictions
                lblLordOf.Text = "in House :"
                lblNavamsa.Text = "in House :"

                lblDL1.Visible = True
                lblLordOf.Visible = True
                lblDL2.Visible = True
                lblNavamsa.Visible = True

                cmbDL1.Visible = True
                cmbLordOf.Visible = True
                cmbDL2.Visible = True
                cmbNavamsa.Visible = True

                cmbDL1.Left = 10
                cmbLordOf.Left = cmbDL1.Left + cmbDL1.Width + 10
                cmbDL2.Left = cmbLordOf.Left + cmbLordOf.Width + 20
                cmbNavamsa.Left = cmbDL2.Left + cmbDL2.Width + 10

                lblDL1.Left = cmbDL1.Left
                lblLordOf.Left = cmbLordOf.Left
                lblDL2.Left = cmbDL2.Left
                lblNavamsa.Left = cmbNavamsa.Left

                lblDL1.Top = lblHouse.Top
                lblLordOf.Top = lblDL1.Top
                lblDL2.Top = lblDL1.Top
                lblNavamsa.Top = lblDL1.Top

                cmbDL1.Top = cmbLagna.Top
                cmbLordOf.Top = cmbDL1.Top
                cmbDL2.Top = cmbDL1.Top
                cmbNavamsa.Top = cmbDL1.Top


            ' The Panchang table borrows cmbPlanet and cmbLagna and puts them under the lblPI and
            ' lblPIV captions in place of the usual planet and lagna labels.
            Case enumPPTables.PanchangPredictions
                lblPI.Visible = True
                lblPIV.Visible = True
                cmbPlanet.Visible = True
                cmbLagna.Visible = True

                cmbPlanet.Left = 10
                cmbLagna.Left = cmbPlanet.Left + cmbPlanet.Width + 10

                lblPI.Left = cmbPlanet.Left
                lblPIV.Left = cmbLagna.Left

                lblPI.Top = lblHouse.Top
                lblPIV.Top = lblPI.Top

                cmbPlanet.Top = cmbLagna.Top
                cmbLagna.Top = cmbPlanet.Top

            ' Yogini and LK dasa tables share one three-combo layout. cmbDL4 and cmbDasaSys stay
            ' hidden in every case of this Select.
            Case enumPPTables.YoginiDasaPredictions, enumPPTables.LKDasaPredictions

                lblDL1.Visible = True
                lblDL2.Visible = True
                lblDL3.Visible = True
                lblDL3.Text = "Cycles - 1 to 3"

                cmbDL1.Visible = True
                cmbDL2.Visible = True
                cmbDL3.Visible = True

                cmbDL1.Left = 10
                cmbDL2.Left = cmbDL1.Left + cmbDL1.Width + 10
                cmbDL3.Left = cmbDL2.Left + cmbDL2.Width + 10

                lblDL1.Left = cmbDL1.Left
                lblDL2.Left = cmbDL2.Left
                lblDL3.Left = cmbDL3.Left

                lblDL1.Top = lblHouse.Top
                lblDL2.Top = lblDL1.Top
                lblDL3.Top = lblDL2.Top

                cmbDL1.Top = cmbLagna.Top
                cmbDL2.Top = cmbDL1.Top
                cmbDL3.Top = cmbDL2.Top


        End Select

    End Sub
    ''' <summary>
    ''' Widths are fractions of the grid width, and column 0 is left as it is, since
    ''' DeleteCurrentRecord reads the record id from it. For an 800-pixel grid, widthS is 80 and
    ''' widthM and widthL are both 120. HousePredictions then gets 80, 120 and 560, a total of 760.
    ''' The column indices used must exist in the grid that FetchSavedRecordsInDataGrid has just
    ''' loaded.
    ''' </summary>
    Private Sub ResizeGridColumns(ByVal tbName As enumPPTables)
        Dim widthS, widthM, widthL As Integer
        widthS = CInt(dg1.Width * 0.1)
        widthM = CInt(dg1.Width * 0.15)
        widthL = CInt(dg1.Width * 0.15)
        Select Case tbName

            Case enumPPTables.HousePredictions
                dg1.Columns(1).Width = widthS
                dg1.Columns(2).Width = widthM
                dg1.Columns(3).Width = CInt(dg1.Width * 0.7)

            Case enumPPTables.PlanetPredictions
                dg1.Columns(1).Width = widthL
                dg1.Columns(2).Width = widthS
                dg1.Columns(3).Width = widthM
                dg1.Columns(4).Width = CInt(dg1.Width * 0.5)

            Case enumPPTables.LagnaPredictions
                dg1.Columns(1).Width = widthM
                dg1.Columns(2).Width = widthL
                dg1.Columns(3).Width = widthS
                dg1.Columns(4).Width = widthM
                dg1.Columns(5).Width = CInt(dg1.Width * 0.4)

            Case enumPPTables.LagneshaPredictions
                dg1.Columns(1).Width = widthS
                dg1.Columns(2).Width = widthL
                dg1.Columns(3).Width = widthS
                dg1.Columns(4).Width = widthM
                dg1.Columns(5).Width = CInt(dg1.Width * 0.4)

            Case enumPPTables.NavamsaPredictions
                dg1.Columns(1).Width = widthM
                dg1.Columns(2).Width = widthL
                dg1.Columns(3).Width = widthS
                dg1.Columns(4).Width = widthM
                dg1.Columns(5).Width = CInt(dg1.Width * 0.4)
            Case enumPPTables.VimDasaPredictions
                dg1.Columns(1).Width = widthL
                dg1.Columns(2).Width = widthS
                dg1.Columns(3).Width = widthL
                dg1.Columns(4).Width = widthS

            Case enumPPTables.PanchangPredictions
                dg1.Columns(1).Width = widthL
                dg1.Columns(2).Width = widthL
                dg1.Columns(3).Width = CInt(dg1.Width * 0.65)

            Case enumPPTables.YoginiDasaPredictions, enumPPTables.LKDasaPredictions
                dg1.Columns(1).Width = widthL
                dg1.Columns(2).Width = widthL
                dg1.Columns(3).Width = widthL
                dg1.Columns(4).Width = CInt(dg1.Width * 0.5)
        End Select
    End Sub
    ''' <summary>
    ''' Switches the form to another table. Layout comes first, then the combos are filled, and the
    ''' grid is loaded and filtered before ResizeGridColumns, because the grid columns exist only
    ''' after the fetch. SelectedTBName stays empty for DasaSystem and daysTable, which fill no
    ''' combos.
    ''' </summary>
    Private Sub OpenTable(ByVal tbName As enumPPTables)

        cri = 0

        AdjustTableControls(tbName)


        ' SelectedTBName is cleared so that a table with no case below leaves no earlier name
        ' behind for the DELETE statement built in DeleteCurrentRecord.
        SelectedTBName = ""

        CurrTbName = tbName
        txtDefinition.Text = ""
        lblMissingRecords.Visible = False

        ' Every table option button is set to grey, and then only the chosen one takes the panel's
        ' colour, which marks it as current.
        Dim myGrey As Color
        myGrey = Color.FromArgb(220, 220, 220)
        optHousePred.BackColor = myGrey
        optPlanetPred.BackColor = myGrey
        optLagnaPred.BackColor = myGrey
        optLagneshPred.BackColor = myGrey
        optNavamsaPred.BackColor = myGrey
        optVimDasaPred.BackColor = myGrey
        optYoginiDasaPred.BackColor = myGrey
        optLKDasaPred.BackColor = myGrey
        optPanchang.BackColor = myGrey


        Select Case tbName

            Case enumPPTables.HousePredictions
                optHousePred.BackColor = pnlTableControls.BackColor
                ' The house list starts at 1 here but at 0 for the other tables, and cmdSave
                ' refuses a HousePredictions record whose house value is 0.
                CopyArrayToCombo(housenames, cmbHouse, 1, 12, -1)
                CopyArrayToCombo(rasis, cmbRasi, 0, 12, -1)
                SelectedTBName = "AllinOne"

            Case enumPPTables.PlanetPredictions
                optPlanetPred.BackColor = pnlTableControls.BackColor
                CopyArrayToCombo(plnames, cmbPlanet, 2, 13, 1)
                CopyArrayToCombo(housenames, cmbHouse, 0, 12, -1)
                CopyArrayToCombo(rasis, cmbRasi, 0, 12, -1)
                SelectedTBName = "AllinOne"

            Case enumPPTables.LagnaPredictions
                optLagnaPred.BackColor = pnlTableControls.BackColor
                CopyArrayToCombo(rasis, cmbLagna, 1, 12, -1)
                CopyArrayToCombo(plnames, cmbPlanet, 0, 13, 1)
                CopyArrayToCombo(housenames, cmbHouse, 0, 12, -1)
                CopyArrayToCombo(rasis, cmbRasi, 0, 12, -1)
                SelectedTBName = "AllinOne"

            Case enumPPTables.LagneshaPredictions
                optLagneshPred.BackColor = pnlTableControls.BackColor
                CopyArrayToCombo(housenames, cmbLordOf, 1, 12, -1)
                CopyArrayToCombo(plnames, cmbPlanet, 0, 8, 1)
                CopyArrayToCombo(housenames, cmbHouse, 0, 12, -1)
                CopyArrayToCombo(rasis, cmbRasi, 0, 12, -1)
                SelectedTBName = "AllinOne"

            Case enumPPTables.NavamsaPredictions
                optNavamsaPred.BackColor = pnlTableControls.BackColor
                SelectedTBName = "AllinOne"
                CopyArrayToCombo(plnames, cmbPlanet, 0, 13, 1)
                CopyArrayToCombo(housenames, cmbHouse, 0, 12, -1)
                CopyArrayToCombo(rasis, cmbRasi, 0, 12, -1)

            Case enumPPTables.DasaSystem

            Case enumPPTables.VimDasaPredictions
                optVimDasaPred.BackColor = pnlTableControls.BackColor
                CopyVimDasaToCombo()
                SelectedTBName = "AllinOne"

            Case enumPPTables.YoginiDasaPredictions
                optYoginiDasaPred.BackColor = pnlTableControls.BackColor
                CopyYoginiPlanetsToCombo()
                SelectedTBName = "AllinOne"

            Case enumPPTables.LKDasaPredictions
                optLKDasaPred.BackColor = pnlTableControls.BackColor
                CopyLKDasaPlanetsToCombo()
                SelectedTBName = "AllinOne"

            Case enumPPTables.PanchangPredictions
                optPanchang.BackColor = pnlTableControls.BackColor
                CopyPanchangParametersToCombo()
                SelectedTBName = "AllinOne"


            Case enumPPTables.daysTable
        End Select

        ' The grid is loaded only after CurrTbName and the combos are set for the new table.
        FetchSavedRecordsInDataGrid(tbName)
        ShowRelatedTableOrChart()

        ApplyShowFilters()
        ResizeGridColumns(tbName)
        ' Zero in lblID means no record is current. DeleteCurrentRecord treats it that way.
        lblID.Text = "0"
    End Sub
    Private Sub AddClientDataForAllTables(ByVal fullpath As String)
        Dim i As Integer
        ' Runs only in client show mode. Each table in the enum range HousePredictions to
        ' PanchangPredictions is read from ppdata.ini in the given folder, and records missing from
        ' the database are added.
        If clientShowMode Then
            ' tbCLData is replaced on each pass by the array GetClientDataForTable returns. The
            ' ReDim only gives it a starting value.
            ReDim tbCLData(1)
            clINIFN = fullpath & "\ppdata.ini"
            ' The loop relies on the numeric order of the enum, so every member whose value lies
            ' between these two is imported too. The Integer counter is cast back to the enum for
            ' the insert call.
            For i = enumPPTables.HousePredictions To enumPPTables.PanchangPredictions
                tbCLData = GetClientDataForTable(i, clINIFN)
                AddMissingClientRecordsInDB(CType(i, enumPPTables), tbCLData)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows the definition of the record matching the current filters, and refreshes the import
    ''' grid when the Import tab is showing. The AvoidRecurse guard stops this from running again
    ''' while the form itself is changing selections.
    ''' </summary>
    Private Sub FetchRowData2()

        Dim ritm As String
        Dim myThread As System.Threading.Thread

        If AvoidRecurse Then Exit Sub
        ritm = ""

        txtDefinition.Text = ""
        lblID.Text = (GetRecordID(ritm)) & ""


        ' GetRecordID leaves the marker "recordcount>1" in ritm when several records match. The
        ' definition box then stays empty, and only the grid shows the choices.
        If ritm <> "recordcount>1" Then txtDefinition.Text = ritm

        ' The Save button is disabled right after a record is loaded, so an unedited definition
        ' cannot be saved again at once.
        EnableDisableSave(False)

        txtDefinition.Focus()


        ' The import grid is not refreshed when chkImport shows either of these captions, or when
        ' the selected right-hand tab is anything other than Import.
        If chkImport.Text = "<< Import" Then
            Return
        End If
        If chkImport.Text = "<<" Then
            Exit Sub
        End If
        If tbsRight.TabPages(tbsRight.SelectedIndex).Text <> "Import" Then Exit Sub

        ' GetCurrentValues runs on the UI thread before the worker starts, so the worker can use
        ' cp through cr without reading combo boxes from another thread.
        If useThreadingForImport Then
            GetCurrentValues()
            myThread = New System.Threading.Thread(AddressOf PopulateImportGridInChildThread)
            myThread.Start()
        Else
            PopulateImportGridInMainThread()
        End If


    End Sub
    ''' <summary>
    ''' All six fields are reset to 0 first, so a hidden combo or one with nothing selected always
    ''' gives 0. Each visible, selected combo supplies the itemdata of its selected item. For
    ''' example, in PlanetPredictions with a planet whose itemdata is 3 and no house selected, cp
    ''' becomes 3 and ch stays 0.
    ''' </summary>
    Private Sub GetCurrentValues()
        cp = 0
        cl = 0
        cloh = 0
        cn = 0
        ch = 0
        cr = 0

        Try

            If cmbPlanet.Visible Then
                If cmbPlanet.SelectedIndex > -1 Then
                    cp = CInt(cmbPlanet.SelectedItem.itemdata)
                End If
            End If

            If cmbLagna.Visible Then
                If cmbLagna.SelectedIndex > -1 Then cl = CInt(cmbLagna.SelectedItem.itemdata)
            End If
            If cmbLordOf.Visible Then
                If cmbLordOf.SelectedIndex > -1 Then cloh = CInt(cmbLordOf.SelectedItem.itemdata)
            End If
            If cmbNavamsa.Visible Then
                If cmbNavamsa.SelectedIndex > -1 Then cn = CInt(cmbNavamsa.SelectedItem.itemdata)
            End If
            If cmbHouse.Visible Then
                If cmbHouse.SelectedIndex > -1 Then ch = CInt(cmbHouse.SelectedItem.itemdata)
            End If
            If cmbRasi.Visible Then
                If cmbRasi.SelectedIndex > -1 Then cr = CInt(cmbRasi.SelectedItem.itemdata)
            End If

            ' The DL combos reuse cp, cl and cn, so these checks must stay after the planet, lagna
            ' and navamsa ones to override them. In VimDasaPredictions cmbDL3 is hidden, so cn still
            ' comes from cmbNavamsa and cloh from cmbLordOf.
            If cmbDL1.Visible Then
                If cmbDL1.SelectedIndex > -1 Then cp = CInt(cmbDL1.SelectedItem.itemdata)
            End If

            If cmbDL2.Visible Then
                If cmbDL2.SelectedIndex > -1 Then cl = CInt(cmbDL2.SelectedItem.itemdata)
            End If
            If cmbDL3.Visible Then
                If cmbDL3.SelectedIndex > -1 Then cn = CInt(cmbDL3.SelectedItem.itemdata)
            End If

        Catch ex As Exception
            ' Any failure while reading itemdata is shown in a message. The fields read before the
            ' failure keep their values, and the rest stay 0.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' All six key columns are compared in every case, so a 0 from GetCurrentValues matches only
    ''' stored zeros. With cp = 3 and the rest 0, the result is "planet=3 AND lagna=0 AND
    ''' lordofHouse=0 AND navamsa=0 AND house=0 AND rasi=0 AND tableID=" followed by the numeric
    ''' value of CurrTbName.
    ''' </summary>
    Private Function GetWhereClause() As String
        Dim sRet As String
        sRet = ""

        GetCurrentValues()
        Select Case CurrTbName

            ' DasaSystem and daysTable give an empty string, and the tableID part is then skipped
            ' as well.
            Case enumPPTables.DasaSystem
            Case enumPPTables.daysTable

            Case Else
                sRet = "planet=" & cp & " AND lagna=" & cl & " AND lordofHouse=" & cloh & " AND navamsa=" & cn & " AND house=" & ch & " AND rasi=" & cr

        End Select

        If sRet <> "" Then
            sRet = sRet & " AND tableID=" & CInt(CurrTbName)
        End If

        GetWhereClause = sRet
    End Function
    ''' <summary>
    ''' The column order here must match the value order in GetColumnValues, because the two are
    ''' used as one column list and one values list. The Case Else branch means every table gets the
    ''' same list.
    ''' </summary>
    Private Function GetColumnNames() As String
        Dim sRet As String
        sRet = ""

        Select Case CurrTbName

            Case Else
                sRet = "planet,lagna,lordOfHouse,navamsa,house,rasi"
        End Select

        If sRet <> "" Then
            sRet = sRet & ",[tableID],definition,forLanguage"
        End If

        GetColumnNames = sRet
    End Function
    ''' <summary>
    ''' Reads cp through cr as they were last set and does not call GetCurrentValues itself, so the
    ''' caller must refresh them first. Single quotes in the definition are doubled for the SQL
    ''' string literal, so "Mars's" becomes 'Mars''s'. forLanguage is always written as 0.
    ''' </summary>
    Private Function GetColumnValues() As String
        Dim sRet, sdef As String
        sRet = ""
        sdef = Trim(txtDefinition.Text)
        sdef = Replace(sdef, "'", "''")
        Select Case CurrTbName

            Case Else
                sRet = (cp & " , " & cl & " , " & cloh & " , " & cn & " , " & ch & " , " & cr)
        End Select

        If sRet <> "" Then
            sRet = sRet & " , " & CInt(CurrTbName) & " , '" & sdef & "' , 0"
        End If

        GetColumnValues = sRet
    End Function
    ''' <summary>
    ''' Each table must have its main key selected before a save. If the key is missing, the
    ''' matching combo is dropped open in place of an error message. For the three dasa tables cp
    ''' comes from cmbDL1, because GetCurrentValues lets the DL combos override the planet value.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim bOK As Boolean
        Dim objFocus As Object

        bOK = True
        GetCurrentValues()
        objFocus = Nothing

        Select Case CurrTbName

            Case enumPPTables.HousePredictions
                If ch = 0 Then
                    bOK = False
                    objFocus = cmbHouse
                End If
            Case enumPPTables.PlanetPredictions
                If cp = 0 Then
                    bOK = False
                    objFocus = cmbPlanet
                End If
            Case enumPPTables.LagnaPredictions
                If cl = 0 Then
                    bOK = False
                    objFocus = cmbLagna
                End If
            Case enumPPTables.LagneshaPredictions
                If cloh = 0 Then
                    bOK = False
                    objFocus = cmbLordOf
                End If
            Case enumPPTables.NavamsaPredictions
                If cn = 0 Then
                    bOK = False
                    objFocus = cmbNavamsa
                End If
            Case enumPPTables.VimDasaPredictions, enumPPTables.YoginiDasaPredictions, enumPPTables.LKDasaPredictions
                If cp = 0 Then
                    bOK = False
                    objFocus = cmbDL1
                End If
            Case enumPPTables.PanchangPredictions
                If cp = 0 Then
                    bOK = False
                    objFocus = cmbPlanet

                End If
        End Select

        If bOK Then
            SaveCurrentRecord()
        Else
            If Not objFocus Is Nothing Then
                ' objFocus is set only together with bOK = False, so in the Else branch it is
                ' Nothing only for a table with no check above.
                CType(objFocus, ComboBox).DroppedDown = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Deletes one record by id from SelectedTBName after asking the user to confirm. The id from
    ''' GetRecordID must equal lblID before anything is deleted. The result is True when Err.Number
    ''' is 0, and it is left at its default False when no data object exists.
    ''' </summary>
    Friend Function DeleteCurrentRecord() As Boolean
        Dim bRet As Boolean
        Dim strMsg, ritm As String
        Dim iRecID As Integer
        Dim sSQLDel As String
        Dim bOK As Boolean
        If objDT Is Nothing Then Exit Function
        ritm = ""
        iRecID = GetRecordID(ritm)
        GetCurrentValues()

        ' When no record is current, the id is chosen here. Say GetRecordID returns 0 with the
        ' marker "recordcount>1" and the user answers Yes. If the current grid row holds 57 in
        ' column 0, iRecID and lblID both become 57 and the check below passes. A nonzero iRecID
        ' with lblID 0 is reported as not found.
        If Val(lblID.Text) = 0 Then
            If iRecID = 0 Then
                If ritm = "recordcount>1" Then
                    bOK = CBool(MsgBox("More than one record is found ! Delete the one selected in Grid ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes)
                    If bOK Then
                        iRecID = CInt(Val(dg1.Rows(dg1.CurrentRow.Index).Cells(0).Value))
                        lblID.Text = (iRecID) & ""
                    Else
                        DeleteCurrentRecord = CBool(Err.Number = 0)
                        Exit Function
                    End If
                Else
                    MsgBox("Nothing is Selected !")
                    DeleteCurrentRecord = CBool(Err.Number = 0)
                    Exit Function
                End If
            Else
                MsgBox("Record NOT Found !")
                DeleteCurrentRecord = CBool(Err.Number = 0)
                Exit Function
            End If
        End If

        ' A mismatch means the record shown is not the one the current filters match, so nothing
        ' is deleted.
        If iRecID = Val(lblID.Text) Then
            strMsg = "Confirm Delete ? This will not be restored ." & vbCrLf
            If Trim(txtDefinition.Text) <> "" Then
                strMsg = strMsg & "Although prediction can be copied from clipboard"
            End If

            bOK = CBool(MsgBox(strMsg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes)
            If bOK Then
                sSQLDel = "DELETE FROM " & SelectedTBName & " WHERE id=" & iRecID
                bOK = objDT.ExecuteCommand(sSQLDel)
                If bOK Then

                    ' The grid row is removed only when it is the record just deleted. Otherwise
                    ' the grid keeps its rows. Removed through its bound item, since Mono's
                    ' Rows.RemoveAt leaves the row in the bound table.
                    If CInt(dg1.Rows(dg1.CurrentRow.Index).Cells(0).Value) = Val(lblID.Text) Then
                        CType(dg1.CurrentRow.DataBoundItem, DataRowView).Delete()
                    End If

                    ' After a successful delete, the definition text is kept on the clipboard,
                    ' which is what the confirm message promises. The form then returns to the
                    ' no-record state with lblID "0".
                    EnableDisableSave(False)
                    lblID.Text = "0"
                    If Trim(txtDefinition.Text) <> "" Then
                        Clipboard.SetText(txtDefinition.Text)
                        txtDefinition.Text = ""
                    End If
                    iRecID = 0
                Else
                    MsgBox(Err.Description)
                End If
            End If

        Else
            MsgBox("Record Mismatch !")
        End If

        ' Err.Number reflects the legacy VB error object only. Exceptions thrown by the calls
        ' above are not caught here.
        bRet = CBool(Err.Number = 0)

        DeleteCurrentRecord = bRet
    End Function

End Class
