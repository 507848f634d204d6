' Fills two grids on the form: dgImport shows the suggestions held in dtImport, and dg1 shows the
' saved predictions of one prediction type, read from the AllInOne table through objDT.
' FetchSavedRecordsInDataGrid copies the query result into an all-text table. It keeps each row's
' raw numeric keys in the cell Tags and in RowTags. In client mode it sorts rows into boldBands or
' hiddenBands by comparing them with key lists that GetClientDataForTable reads from an INI file.
' It then swaps the codes for display names. A click on dg1 goes through GridCellClicked and
' GetValues, which read the raw keys back by grid row index and set the matching combo boxes, so
' dg1 must be filled before it is clicked. The splitter and vs1 mouse handlers change the
' splitter's colour and let the user drag the bar, and the layout is resized when the drag ends.
Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dgImport as a read-only, full-row-select grid. Its settings and its single unbound
    ''' "Prediction" column are set up before dtImport is bound. The first column is then sized to
    ''' 90% of the grid's width.
    ''' </summary>
    Private Sub PopulateImportGridFromThreadDataTable()
        Dim cols As String
        Dim ColumnHeaders() As String
        Dim n, r As Integer

        With dgImport
            .Columns.Clear()
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowHeadersVisible = False
            .ReadOnly = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            cols = ""
            cols = "Prediction"
            ColumnHeaders = cols.Split(","c)
            For n = 0 To ColumnHeaders.Length - 1
                .Columns.Add(ColumnHeaders(n), ColumnHeaders(n))
            Next
            .Columns(0).Width = CInt(.Width * 0.9)
            .DataSource = dtImport
            ' Rows are banded by position, and this runs after binding because only then do the
            ' rows exist. Even rows are 20 px high and coloured BurlyWood, or Tomato once the
            ' index reaches selfRowTo. Odd rows are 50 px high and keep the default colour. For
            ' example, with selfRowTo = 4, rows 0 and 2 are BurlyWood and rows 4 and 6 are Tomato.
            For r = 0 To .Rows.Count - 1
                If r Mod 2 = 0 Then
                    .Rows(r).Height = 20
                    .Rows(r).DefaultCellStyle.BackColor = Color.BurlyWood
                    If r >= selfRowTo Then .Rows(r).DefaultCellStyle.BackColor = Color.Tomato
                Else
                    .Rows(r).Height = 50
                End If
            Next
            .Columns(0).HeaderCell.Value = "Suggestions from all files (Dbl-Click to import)"
            .Columns(0).HeaderCell.Style.Font = New Font(.Font.Name, 10, FontStyle.Bold)
        End With
    End Sub

    ''' <summary>
    ''' User wants to see last saved predictions after the form loads, or Manually triggers file load
    ''' Also call this after a prediction is saved from imports window, to show updated saved predictions
    ''' </summary>
    ''' <param name="tbName">Prediction Type to show</param> 
    Friend Sub FetchSavedRecordsInDataGrid(ByVal tbName As enumPPTables)
        Dim ColumnHeaders() As String
        Dim quotedFields As String
        Dim cols As String = ""
        Dim sql As String = ""
        Dim sourceDT, resultDT As DataTable
        Dim drResultDT As DataRow
        Dim n, r, k As Integer
        ' variables for finding client data
        Dim colNum As Integer
        Dim foundMismatch As Boolean
        sourceDT = Nothing
        resultDT = Nothing
        drResultDT = Nothing

        'get all the records we are interested in from files and store in datatable called upd
        If objDT Is Nothing Then Exit Sub
        ' Both band lists restart with only a placeholder at index 0, and row indexes are appended
        ' from index 1. When objDT is Nothing the sub has already returned, so the previous bands
        ' and the grid are left as they were.
        ReDim hiddenBands(0)
        ReDim boldBands(0)
        ' The enum goes in as its numeric value, so the INI section read is "tb" followed by that
        ' number. tbCLData is reloaded for the chosen table on every call.
        If clientShowMode = True Then tbCLData = GetClientDataForTable(tbName, clINIFN)


        sql = "SELECT "

        ' Every column list starts with id and ends with definition,forLanguage. Later code
        ' depends on this layout: definition is found at Length - 2, and columns 0 and last are
        ' hidden.
        Select Case tbName
            Case enumPPTables.HousePredictions
                cols = "id,house,rasi,definition,forLanguage"
            Case enumPPTables.PlanetPredictions
                cols = "id,planet,house,rasi,definition,forLanguage"
            Case enumPPTables.LagnaPredictions
                cols = "id,lagna,planet,house,rasi,definition,forLanguage"
            Case enumPPTables.LagneshaPredictions
                cols = "id,lordofhouse,planet,house,rasi,definition,forLanguage"
            Case enumPPTables.NavamsaPredictions
                cols = "id,navamsa,planet,house,rasi,definition,forLanguage"
            Case enumPPTables.VimDasaPredictions
                cols = "id,planet,lordofhouse,lagna,navamsa,definition,forLanguage"
            Case enumPPTables.PanchangPredictions
                cols = "id,planet,lagna,definition,forLanguage"
            Case enumPPTables.YoginiDasaPredictions
                cols = "id,planet,lagna,navamsa,definition,forLanguage"
            Case enumPPTables.LKDasaPredictions
                cols = "id,planet,lagna,navamsa,definition,forLanguage"
        End Select

        ColumnHeaders = cols.Split(","c)

        sql &= (" " & cols)
        ' The enum's numeric value is what the tableID column stores.
        sql &= (" FROM [AllInOne] WHERE [tableID]= " & CInt(tbName))
        ' The sort uses select-list positions, so rows are ordered by the fields after id. For
        ' HousePredictions that means house, then rasi, then definition, then forLanguage.
        sql &= (" ORDER BY 2,3,4,5")


        sourceDT = objDT.GetDataTable(sql, False)  'default false. fetch all 
        quotedFields = ""
        If sourceDT IsNot Nothing Then  ' means table has atleast 1 record
            ' Columns added by name alone are String columns, so every value in resultDT is
            ' trimmed text. A DBNull becomes "".
            resultDT = New DataTable
            For n = 0 To ColumnHeaders.Length - 1
                resultDT.Columns.Add(ColumnHeaders(n))
            Next

            For r = 0 To sourceDT.Rows.Count - 1
                drResultDT = resultDT.NewRow
                For k = 0 To ColumnHeaders.Length - 1
                    drResultDT(k) = Trim(sourceDT.Rows(r)(k).ToString & "")
                Next
                ' A row counts as blank when its definition, the second-to-last field, is empty.
                ' Rows.Count, read before the Add, is the index the new row will get. So non-blank
                ' rows at positions 0 and 2 give "0,2,".
                If drResultDT(ColumnHeaders.Length - 2) = "" Then
                    ' its a blank row
                Else
                    quotedFields &= resultDT.Rows.Count & ","
                End If
                resultDT.Rows.Add(drResultDT)
            Next

        End If

        With dg1
            ' The grid is hidden while its columns and values are rebuilt, and shown again at the
            ' end.
            .Visible = False
            .Columns.Clear()
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowHeadersVisible = False

            If resultDT IsNot Nothing Then
                ' The code reads the grid's cells by the same positions as the resultDT columns.
                ' For example, cell 1 is the first key after id and Count - 2 is the definition.
                .DataSource = resultDT
                ' RowTags has one entry per grid row and is indexed by grid row index in GetValues
                ' and in the client check.
                ReDim RowTags(.Rows.Count - 1)
                For n = 0 To .Rows.Count - 1

                    ' Every field except the definition is copied to the cell's Tag and joined
                    ' into RowTags. This happens before the names are substituted, so both keep
                    ' the raw numeric codes. The client check and GetValues read split index 1 as
                    ' the first key after id.
                    For k = 0 To ColumnHeaders.Length - 1
                        If k <> ColumnHeaders.Length - 2 Then
                            .Rows(n).Cells(k).Tag = .Rows(n).Cells(k).Value
                            RowTags(n) &= "," & .Rows(n).Cells(k).Value
                        End If
                    Next
                    RowTags(n) = RemoveCommas(RowTags(n), "")

                    ' Each client entry, from index 1, is a comma list of key values that is
                    ' compared by position with the row's keys after id. Despite its name,
                    ' foundMismatch stays True only when every value matches. The first full match
                    ' ends the search and the row index goes to boldBands. Otherwise it goes to
                    ' hiddenBands. For example, client entry "3,5" and a row whose RowTags are
                    ' "7,3,5,..." match.
                    If clientShowMode = True Then
                        ' Check whether this row's values match with client data. if so, mark it
                        ' also if not, mark it 
                        For colNum = 1 To UBound(tbCLData)
                            ' A blank client key leaves its slot Nothing, and it matches no row.
                            If tbCLData(colNum) Is Nothing Then Continue For
                            foundMismatch = True
                            ' The number of values in the client entry sets how many keys are
                            ' compared. So a shorter entry matches on the leading keys only.
                            For k = 0 To UBound(Split(tbCLData(colNum), ","))
                                If CInt(Split(RowTags(n), ",")(k + 1)) = CInt(Split(tbCLData(colNum), ",")(k)) Then
                                    foundMismatch = foundMismatch And True
                                Else
                                    foundMismatch = foundMismatch And False
                                End If
                            Next

                            If foundMismatch = True Then Exit For
                        Next

                        If Not foundMismatch Then
                            ReDim Preserve hiddenBands(UBound(hiddenBands) + 1)
                            hiddenBands(UBound(hiddenBands)) = n
                        Else
                            ReDim Preserve boldBands(UBound(boldBands) + 1)
                            boldBands(UBound(boldBands)) = n
                        End If
                    End If


                Next

                ' Cell values are replaced with names from the lookup arrays, indexed by the
                ' stored code. Tags and RowTags keep the numbers for later clicks. A house or
                ' "lord of" code of 0 is shown as "Any" instead of being looked up.
                Select Case tbName
                    Case enumPPTables.HousePredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(2).Value = rasis(CInt(.Rows(n).Cells(2).Value))
                        Next
                    Case enumPPTables.PlanetPredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(1).Value = plnames(CInt(.Rows(n).Cells(1).Value))
                            If .Rows(n).Cells(2).Value = 0 Then .Rows(n).Cells(2).Value = "Any"
                            .Rows(n).Cells(3).Value = rasis(CInt(.Rows(n).Cells(3).Value))
                        Next
                    Case enumPPTables.LagnaPredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(1).Value = rasis(CInt(.Rows(n).Cells(1).Value))
                            .Rows(n).Cells(2).Value = plnames(CInt(.Rows(n).Cells(2).Value))
                            If .Rows(n).Cells(3).Value = 0 Then .Rows(n).Cells(3).Value = "Any"
                            .Rows(n).Cells(4).Value = rasis(CInt(.Rows(n).Cells(4).Value))
                        Next
                    Case enumPPTables.LagneshaPredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(2).Value = plnames(CInt(.Rows(n).Cells(2).Value))
                            If .Rows(n).Cells(3).Value = 0 Then .Rows(n).Cells(3).Value = "Any"
                            .Rows(n).Cells(4).Value = rasis(CInt(.Rows(n).Cells(4).Value))
                        Next
                    Case enumPPTables.NavamsaPredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(1).Value = rasis(CInt(.Rows(n).Cells(1).Value))
                            .Rows(n).Cells(2).Value = plnames(CInt(.Rows(n).Cells(2).Value))
                            If .Rows(n).Cells(3).Value = 0 Then .Rows(n).Cells(3).Value = "Any"
                            .Rows(n).Cells(4).Value = rasis(CInt(.Rows(n).Cells(4).Value))
                        Next
                    Case enumPPTables.VimDasaPredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(1).Value = plnames(CInt(.Rows(n).Cells(1).Value))
                            If .Rows(n).Cells(2).Value = 0 Then .Rows(n).Cells(2).Value = "Any"
                            .Rows(n).Cells(3).Value = plnames(CInt(.Rows(n).Cells(3).Value))
                            If .Rows(n).Cells(4).Value = 0 Then .Rows(n).Cells(4).Value = "Any"
                        Next
                    Case enumPPTables.PanchangPredictions
                        For n = 0 To .Rows.Count - 1
                            ' The Panchang item code is turned into its name first, and that name
                            ' then picks the lookup for the item value. For example, "Tithi" with
                            ' value 5 shows tithis(5). A name not listed leaves the value as a
                            ' number.
                            .Rows(n).Cells(1).Value = panchangparams(CInt(.Rows(n).Cells(1).Value))
                            Select Case .Rows(n).Cells(1).Value
                                Case "Rasi"
                                    .Rows(n).Cells(2).Value = rasis(CInt(.Rows(n).Cells(2).Value))
                                Case "Tithi"
                                    .Rows(n).Cells(2).Value = tithis(CInt(.Rows(n).Cells(2).Value))
                                Case "Nakshatra"
                                    .Rows(n).Cells(2).Value = nakshatras(CInt(.Rows(n).Cells(2).Value))
                                Case "Yoga"
                                    .Rows(n).Cells(2).Value = yogas(CInt(.Rows(n).Cells(2).Value))
                                Case "Karan"
                                    .Rows(n).Cells(2).Value = karans(CInt(.Rows(n).Cells(2).Value))
                                Case "Weekday"
                                    .Rows(n).Cells(2).Value = weekdays(CInt(.Rows(n).Cells(2).Value))
                            End Select
                        Next

                    Case enumPPTables.YoginiDasaPredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(1).Value = yoginiNames(CInt(.Rows(n).Cells(1).Value))
                            .Rows(n).Cells(2).Value = yoginiNames(CInt(.Rows(n).Cells(2).Value))
                            .Rows(n).Cells(3).Value = .Rows(n).Cells(3).Value
                        Next
                    Case enumPPTables.LKDasaPredictions
                        For n = 0 To .Rows.Count - 1
                            .Rows(n).Cells(1).Value = plnames(CInt(.Rows(n).Cells(1).Value))
                            .Rows(n).Cells(2).Value = plnames(CInt(.Rows(n).Cells(2).Value))
                            .Rows(n).Cells(3).Value = .Rows(n).Cells(3).Value
                        Next

                End Select

            End If

            ' Sorting is turned off so that grid row indexes stay aligned with RowTags and the
            ' band lists, which are all filled by position.
            For Each c As DataGridViewColumn In dg1.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
                c.ReadOnly = True
            Next

            Select Case tbName
                Case enumPPTables.HousePredictions
                    .Columns(1).HeaderCell.Value = "House"
                    .Columns(2).HeaderCell.Value = "Rasi"
                Case enumPPTables.PlanetPredictions
                    .Columns(1).HeaderCell.Value = "Planet"
                    .Columns(2).HeaderCell.Value = "In House"
                    .Columns(3).HeaderCell.Value = "In Rasi"
                Case enumPPTables.LagnaPredictions
                    .Columns(1).HeaderCell.Value = "Lagna"
                    .Columns(2).HeaderCell.Value = "Planet"
                    .Columns(3).HeaderCell.Value = "In House"
                    .Columns(4).HeaderCell.Value = "In Rasi"
                Case enumPPTables.LagneshaPredictions
                    .Columns(1).HeaderCell.Value = "Lord of House"
                    .Columns(2).HeaderCell.Value = "Planet"
                    .Columns(3).HeaderCell.Value = "In House"
                    .Columns(4).HeaderCell.Value = "In Rasi"
                Case enumPPTables.NavamsaPredictions
                    .Columns(1).HeaderCell.Value = "Navamsa"
                    .Columns(2).HeaderCell.Value = "Planet"
                    .Columns(3).HeaderCell.Value = "In House"
                    .Columns(4).HeaderCell.Value = "In Rasi"
                Case enumPPTables.VimDasaPredictions
                    .Columns(1).HeaderCell.Value = "Maha Dasa of"
                    .Columns(2).HeaderCell.Value = "in House"
                    .Columns(3).HeaderCell.Value = "Antar Dasa of"
                    .Columns(4).HeaderCell.Value = "in House"

                Case enumPPTables.YoginiDasaPredictions, enumPPTables.LKDasaPredictions
                    .Columns(1).HeaderCell.Value = "Maha Dasa of"
                    .Columns(2).HeaderCell.Value = "Antar Dasa of"
                    .Columns(3).HeaderCell.Value = "Cycle #"

                Case enumPPTables.PanchangPredictions
                    .Columns(1).HeaderCell.Value = "Panchang Item"
                    .Columns(2).HeaderCell.Value = "Item Value"
            End Select
            ' The second-to-last column holds the definition and is titled Prediction. The id
            ' column and the last column (forLanguage) stay bound for their Tags but are hidden.
            .Columns(.Columns.Count - 2).HeaderCell.Value = "Prediction"
            .Columns(0).Visible = False
            .Columns(.Columns.Count - 1).Visible = False
            .Visible = True
        End With
        sourceDT = Nothing
    End Sub

    ''' <summary>
    ''' Reads keys L1 to L100 from the section "tb" plus the id. A value of "EOF" stops the scan
    ''' early. Entry r of the result holds key Lr, and index 0 stays empty. A blank key is not
    ''' stored, so it leaves a Nothing gap if a later key is filled. For example, L1="3,5", L2="",
    ''' L3="4,6" and L4="EOF" give result(1)="3,5", result(2)=Nothing and result(3)="4,6". At "EOF"
    ''' the array is resized to r - 1, and with no "EOF" it ends at the last non-blank key.
    ''' </summary>
    Private Function GetClientDataForTable(ByVal tbID As Integer, ByVal iniFN As String)

        Dim r As Integer
        Dim temp As String
        Dim result(0) As String

        r = 1
        Do
            temp = GetValueFromINI("tb" & tbID, "L" & r, iniFN)
            If temp = "EOF" Then
                ReDim Preserve result(r - 1)
                Exit Do
            Else
                If temp <> "" Then
                    ReDim Preserve result(r)
                    result(r) = temp
                End If
            End If
            r += 1

        Loop Until r > 100
        Return result
    End Function


    Private Sub spl1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles spl1.MouseEnter
        ' The splitter is darkened while the pointer is over it and restored in MouseLeave.
        sender.BackColor = SystemColors.ControlDark
    End Sub

    Private Sub spl1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spl1.MouseLeave
        sender.BackColor = SystemColors.Control
    End Sub

    Private Sub spl1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles spl1.SplitterMoved

    End Sub

    Private Sub dg1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        ' Header clicks arrive with RowIndex -1, and GridCellClicked ignores them.
        GridCellClicked(e.RowIndex)
    End Sub

    Private Sub GridCellClicked(ByVal ri As Integer)
        Dim val1, val2, val3, val4 As Integer
        If ri < 0 Then Exit Sub
        ' AvoidRecurse is raised while the combos are set and cleared before FetchRowData2 runs
        ' once with all the new selections in place.
        AvoidRecurse = True

        ' Each table type sends the row's keys, in column order, to its own combos. The combos are
        ' reused across types: Panchang puts item and value into cmbPlanet and cmbLagna, and
        ' VimDasa puts its house keys into cmbLordOf and cmbNavamsa.
        Select Case CurrTbName
            Case enumPPTables.HousePredictions 'house
                GetValues(ri, val1, val2)
                modPublic.SelectComboItemIfFound(cmbHouse, val1, True)
                modPublic.SelectComboItemIfFound(cmbRasi, val2, True)
            Case enumPPTables.PlanetPredictions 'planethouse
                GetValues(ri, val1, val2, val3)
                modPublic.SelectComboItemIfFound(cmbPlanet, val1, True)
                modPublic.SelectComboItemIfFound(cmbHouse, val2, True)
                modPublic.SelectComboItemIfFound(cmbRasi, val3, True)
            Case enumPPTables.LagnaPredictions, enumPPTables.LagneshaPredictions, enumPPTables.NavamsaPredictions 'planet house lagna
                GetValues(ri, val1, val2, val3, val4)
                If CurrTbName = enumPPTables.LagneshaPredictions Then
                    modPublic.SelectComboItemIfFound(cmbLordOf, val1, True)

                ElseIf CurrTbName = enumPPTables.NavamsaPredictions Then
                    modPublic.SelectComboItemIfFound(cmbNavamsa, val1, True)
                Else
                    modPublic.SelectComboItemIfFound(cmbLagna, val1, True)
                End If

                modPublic.SelectComboItemIfFound(cmbPlanet, val2, True)
                modPublic.SelectComboItemIfFound(cmbHouse, val3, True)
                modPublic.SelectComboItemIfFound(cmbRasi, val4, True)
            Case enumPPTables.VimDasaPredictions
                GetValues(ri, val1, val2, val3, val4)
                modPublic.SelectComboItemIfFound(cmbDL1, val1, True)
                modPublic.SelectComboItemIfFound(cmbLordOf, val2, True)
                modPublic.SelectComboItemIfFound(cmbDL2, val3, True)
                modPublic.SelectComboItemIfFound(cmbNavamsa, val4, True)

            Case enumPPTables.PanchangPredictions 'panchang
                GetValues(ri, val1, val2)
                modPublic.SelectComboItemIfFound(cmbPlanet, val1, True)
                modPublic.SelectComboItemIfFound(cmbLagna, val2, True)
            Case enumPPTables.YoginiDasaPredictions, enumPPTables.LKDasaPredictions
                GetValues(ri, val1, val2, val3)
                modPublic.SelectComboItemIfFound(cmbDL1, val1, True)
                modPublic.SelectComboItemIfFound(cmbDL2, val2, True)
                modPublic.SelectComboItemIfFound(cmbDL3, val3, True)
        End Select
        AvoidRecurse = False
        FetchRowData2()
    End Sub

    ''' <summary>
    ''' val3 and val4 work as request flags. When omitted they stay -1 and are skipped. Callers pass
    ''' fresh Integers holding 0, so those are filled. Each value comes from the cell's Tag when it
    ''' has one. Otherwise it comes from the same field index in RowTags, where index 0 is the id.
    ''' </summary>
    Private Sub GetValues(ByVal ri As Integer, ByRef val1 As Integer, ByRef val2 As Integer, _
                          Optional ByRef val3 As Integer = -1, Optional ByRef val4 As Integer = -1)

        If dg1.Rows(ri).Cells(1).Tag Is Nothing Then
            val1 = Val(Split(RowTags(ri), ",")(1))
            val2 = Val(Split(RowTags(ri), ",")(2))
        Else
            val1 = CInt(dg1.Rows(ri).Cells(1).Tag)
            val2 = CInt(dg1.Rows(ri).Cells(2).Tag)
        End If
        If val3 <> -1 Then
            If dg1.Rows(ri).Cells(3).Tag Is Nothing Then
                val3 = Val(Split(RowTags(ri), ",")(3))
            Else
                val3 = CInt(dg1.Rows(ri).Cells(3).Tag)
            End If
        End If
        If val4 <> -1 Then
            If dg1.Rows(ri).Cells(4).Tag Is Nothing Then
                val4 = Val(Split(RowTags(ri), ",")(4))
            Else
                val4 = CInt(dg1.Rows(ri).Cells(4).Tag)
            End If
        End If
    End Sub

    Private Sub cmbDL2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any change of cmbDL2 re-runs FetchRowData2 with the current selections.
        FetchRowData2()
    End Sub

    Private Sub vs1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vs1.MouseDown
        ' dragstart stays True from mouse-down until mouse-up, and vs1 follows the pointer only
        ' during that time.
        dragstart = True
    End Sub

    Private Sub vs1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vs1.MouseMove
        If dragstart = True Then
            ' e.X is measured from vs1's own left edge. So adding it moves the bar under the
            ' pointer: for example, a pointer 6 px right of the edge shifts the bar 6 px right.
            vs1.Left = vs1.Left + e.X
        End If
    End Sub

    Private Sub vs1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vs1.MouseUp
        dragstart = False
        ' The layout is recomputed once when the drag ends, not on every move.
        ResizeControlsDueToSplit1()
    End Sub

End Class
