' Fills and links the selector combo boxes used to pick which prediction row is shown, and handles
' the form's table, close and new-file commands. The Copy...ToCombo routines load cmbDL1, cmbDL2,
' cmbDL3 and related lists with name/number items for the table in use. The selection handlers
' then rebuild dependent lists and call FetchRowData2 so the row matching the current choices is
' loaded. For Lagna and Navamsa tables, AutoSelectRasi and AutoSelectHouse work out the rasi from
' ascendant and house, or the house from ascendant and rasi. Both share the AvoidRecurse flag, so
' setting one combo's text does not set off the other. The option buttons switch tables through
' OpenTable, and the other routines count a table's records, ask about unsaved changes before
' closing and create a new database file.
Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives cmbDL1 the nine planets with numbers 2 to 10 as item data. cmbDL2 gets the same list
    ''' led by "Any" with 0, so the second level can be left open while the first always names a
    ''' planet.
    ''' </summary>
    Private Sub CopyVimDasaToCombo()
        With cmbDL1
            .Items.Clear()
            .Items.Add(New PlanetNames("Ketu", 10))
            .Items.Add(New PlanetNames("Sukra", 7))
            .Items.Add(New PlanetNames("Ravi", 2))
            .Items.Add(New PlanetNames("Chan", 3))
            .Items.Add(New PlanetNames("Mang", 4))
            .Items.Add(New PlanetNames("Rahu", 9))
            .Items.Add(New PlanetNames("Guru", 6))
            .Items.Add(New PlanetNames("Sani", 8))
            .Items.Add(New PlanetNames("Budh", 5))
        End With
        ' cmbLordOf and cmbNavamsa are both filled from housenames, with -1 passed for each of the
        ' three optional arguments.
        CopyArrayToCombo(housenames, cmbLordOf, -1, -1, -1)
        With cmbDL2
            .Items.Clear()
            .Items.Add(New PlanetNames("Any", 0))
            .Items.Add(New PlanetNames("Ketu", 10))
            .Items.Add(New PlanetNames("Sukra", 7))
            .Items.Add(New PlanetNames("Ravi", 2))
            .Items.Add(New PlanetNames("Chan", 3))
            .Items.Add(New PlanetNames("Mang", 4))
            .Items.Add(New PlanetNames("Rahu", 9))
            .Items.Add(New PlanetNames("Guru", 6))
            .Items.Add(New PlanetNames("Sani", 8))
            .Items.Add(New PlanetNames("Budh", 5))
        End With
        CopyArrayToCombo(housenames, cmbNavamsa, -1, -1, -1)
    End Sub

    ''' <summary>
    ''' Shows the second-level label and combo, then lists the eight yogini names numbered 1 to 8.
    ''' cmbDL2 gets the same names led by "Any" (0), and cmbDL3 offers cycles 1 to 3.
    ''' </summary>
    Private Sub CopyYoginiPlanetsToCombo()

        lblDL2.Visible = True
        cmbDL2.Visible = True

        With cmbDL1
            .Items.Clear()
            .Items.Add(New ItemNData("Mangala", 1))
            .Items.Add(New ItemNData("Pingala", 2))
            .Items.Add(New ItemNData("Dhanya", 3))
            .Items.Add(New ItemNData("Bhramari", 4))
            .Items.Add(New ItemNData("Bhadrika", 5))
            .Items.Add(New ItemNData("Ulka", 6))
            .Items.Add(New ItemNData("Siddha", 7))
            .Items.Add(New ItemNData("Sankata", 8))

        End With

        With cmbDL2
            .Items.Clear()
            .Items.Add(New ItemNData("Any", 0))
            .Items.Add(New ItemNData("Mangala", 1))
            .Items.Add(New ItemNData("Pingala", 2))
            .Items.Add(New ItemNData("Dhanya", 3))
            .Items.Add(New ItemNData("Bhramari", 4))
            .Items.Add(New ItemNData("Bhadrika", 5))
            .Items.Add(New ItemNData("Ulka", 6))
            .Items.Add(New ItemNData("Siddha", 7))
            .Items.Add(New ItemNData("Sankata", 8))

        End With

        With cmbDL3
            .Items.Clear()
            .Items.Add(New ItemNData("Cycle - 1", 1))
            .Items.Add(New ItemNData("Cycle - 2", 2))
            .Items.Add(New ItemNData("Cycle - 3", 3))
        End With
    End Sub

    ''' <summary>
    ''' Ends with cmbDL1 holding the nine planets and cmbDL2 holding only "Any".
    ''' cmbDL1_SelectedIndexChanged later replaces cmbDL2 with the planets allowed under the chosen
    ''' first-level planet.
    ''' </summary>
    Private Sub CopyLKDasaPlanetsToCombo()
        lblDL2.Visible = True
        cmbDL2.Visible = True

        With cmbDL1
            .Items.Clear()
            .Items.Add(New RasiNames("Mangala", 1))
            .Items.Add(New RasiNames("Pingala", 2))
            .Items.Add(New RasiNames("Dhanya", 3))
            .Items.Add(New RasiNames("Bhramari", 4))
            .Items.Add(New RasiNames("Bhadrika", 5))
            .Items.Add(New RasiNames("Ulka", 6))
            .Items.Add(New RasiNames("Siddha", 7))
            .Items.Add(New RasiNames("Sankata", 8))

        End With
        ' cmbDL1 is cleared and reloaded just below, and cmbDL2 is cleared after that, so neither
        ' keeps the yogini names once this routine returns.
        CopyCombo(cmbDL1, cmbDL2, False, -1, -1)
        With cmbDL1
            .Items.Clear()
            .Items.Add(New PlanetNames("Guru", 6))
            .Items.Add(New PlanetNames("Ravi", 2))
            .Items.Add(New PlanetNames("Chan", 3))
            .Items.Add(New PlanetNames("Sukra", 7))
            .Items.Add(New PlanetNames("Mang", 4))
            .Items.Add(New PlanetNames("Budh", 5))
            .Items.Add(New PlanetNames("Sani", 8))
            .Items.Add(New PlanetNames("Rahu", 9))
            .Items.Add(New PlanetNames("Ketu", 10))

        End With
        cmbDL2.Items.Clear()
        cmbDL2.Items.Add(New PlanetNames("Any", 0))
        With cmbDL3
            .Items.Clear()
            .Items.Add(New ItemNData("Cycle - 1", 1))
            .Items.Add(New ItemNData("Cycle - 2", 2))
            .Items.Add(New ItemNData("Cycle - 3", 3))
        End With
    End Sub

    Private Sub CopyPanchangParametersToCombo()
        ' Panchang tables choose their parameter in cmbPlanet. cmbLagna is emptied here and stays
        ' empty until PopulatePanchangParamValues runs on a parameter choice.
        CopyArrayToCombo(panchangparams, cmbPlanet, 1, -1, -1)
        cmbLagna.Items.Clear()
    End Sub

    ''' <summary>
    ''' The row fetch runs before cmbDL2 is rebuilt, so it uses whatever cmbDL2 held before this
    ''' change.
    ''' </summary>
    Private Sub cmbDL1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FetchRowData2()
        ' For LK dasa, each first-level planet allows "Any" plus exactly three second-level
        ' planets. Text matching none of the cases leaves cmbDL2 empty.
        If CurrTbName = enumPPTables.LKDasaPredictions Then
            cmbDL2.Items.Clear()
            Select Case cmbDL1.Text
                Case "Ravi"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Ravi", 2))
                    cmbDL2.Items.Add(New PlanetNames("Chan", 3))
                    cmbDL2.Items.Add(New PlanetNames("Mang", 4))

                Case "Chan"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Guru", 6))
                    cmbDL2.Items.Add(New PlanetNames("Ravi", 2))
                    cmbDL2.Items.Add(New PlanetNames("Chan", 3))

                Case "Mang"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Mang", 4))
                    cmbDL2.Items.Add(New PlanetNames("Sani", 8))
                    cmbDL2.Items.Add(New PlanetNames("Sukra", 7))

                Case "Budh"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Chan", 3))
                    cmbDL2.Items.Add(New PlanetNames("Mang", 4))
                    cmbDL2.Items.Add(New PlanetNames("Guru", 6))

                Case "Guru"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Ketu", 10))
                    cmbDL2.Items.Add(New PlanetNames("Guru", 6))
                    cmbDL2.Items.Add(New PlanetNames("Ravi", 2))


                Case "Sukra"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Mang", 4))
                    cmbDL2.Items.Add(New PlanetNames("Sukra", 7))
                    cmbDL2.Items.Add(New PlanetNames("Budh", 5))

                Case "Sani"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Rahu", 9))
                    cmbDL2.Items.Add(New PlanetNames("Budh", 5))
                    cmbDL2.Items.Add(New PlanetNames("Sani", 8))

                Case "Rahu"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Mang", 4))
                    cmbDL2.Items.Add(New PlanetNames("Ketu", 10))
                    cmbDL2.Items.Add(New PlanetNames("Rahu", 9))


                Case "Ketu"
                    cmbDL2.Items.Add(New PlanetNames("Any", 0))
                    cmbDL2.Items.Add(New PlanetNames("Sani", 8))
                    cmbDL2.Items.Add(New PlanetNames("Rahu", 9))
                    cmbDL2.Items.Add(New PlanetNames("Ketu", 10))

            End Select
        ElseIf CurrTbName = enumPPTables.PanchangPredictions Then
            Select Case cmbPlanet.Text
                Case "Rasi"
                    'don't populate
                Case "Tithi"
                Case "Nakshatra"
                Case "Yoga"
                Case "Karan"
            End Select
        End If

    End Sub

    Private Sub cmbPlanet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Either the open table or showMode being Panchang routes the choice to refilling
        ' cmbLagna. Other tables treat cmbPlanet as a key field and reload the row.
        If CurrTbName = enumPPTables.PanchangPredictions Or showMode = enumPPTables.PanchangPredictions Then
            PopulatePanchangParamValues()

        Else
            FetchRowData2()
        End If


    End Sub

    ''' <summary>
    ''' Fills cmbLagna with the values of the parameter named in cmbPlanet. Each call passes 0 and a
    ''' figure that varies by parameter: 12 for Rasi, 30 for Tithi, 27 for Nakshatra and Yoga, 11
    ''' for Karan, 7 for Weekday. Unmatched text leaves cmbLagna unchanged.
    ''' </summary>
    Private Sub PopulatePanchangParamValues()
        If nakshatras.Length < 0 Then
            PopulateArraysAndControls()
        End If
        Select Case cmbPlanet.Text

            Case "Rasi"
                CopyArrayToCombo(rasis, cmbLagna, 0, 12, -1)
            Case "Tithi"
                CopyArrayToCombo(tithis, cmbLagna, 0, 30, -1)
            Case "Nakshatra"
                CopyArrayToCombo(nakshatras, cmbLagna, 0, 27, -1)
            Case "Yoga"
                CopyArrayToCombo(yogas, cmbLagna, 0, 27, -1)
            Case "Karan"
                CopyArrayToCombo(karans, cmbLagna, 0, 11, -1)
            Case "Weekday"
                CopyArrayToCombo(weekdays, cmbLagna, 0, 7, -1)
        End Select

    End Sub

    ''' <summary>
    ''' Rasi is derived before house. If a house is already chosen, AutoSelectRasi disables cmbRasi,
    ''' so AutoSelectHouse then finds cmbRasi disabled and leaves the house alone. The row is
    ''' fetched only after both combos are settled.
    ''' </summary>
    Private Sub cmbLagna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AutoSelectRasi()
        AutoSelectHouse()
        FetchRowData2()
    End Sub

    Private Sub cmbLagnesh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FetchRowData2()
    End Sub

    Private Sub cmbNavamsa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AutoSelectRasi()
        AutoSelectHouse()
        FetchRowData2()
    End Sub

    ''' <summary>
    ''' Exits while AutoSelectHouse is setting cmbHouse.Text, so a derived house does not start a
    ''' rasi derivation and fetch of its own.
    ''' </summary>
    Private Sub cmbHouse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AvoidRecurse Then Exit Sub

        AutoSelectRasi()
        FetchRowData2()


    End Sub
    ''' <summary>
    ''' Sets AvoidRecurse while it writes cmbRasi.Text, so cmbRasi_SelectedIndexChanged returns at
    ''' once instead of deriving the house back. cmbRasi is re-enabled on each run and disabled only
    ''' when a rasi is derived, which marks it as computed rather than picked.
    ''' </summary>
    Private Sub AutoSelectRasi()
        If AvoidRecurse Then Exit Sub
        AvoidRecurse = True
        Dim rs As Integer
        cmbRasi.Enabled = True
        If CurrTbName = enumPPTables.LagnaPredictions Then
            If cmbHouse.Enabled Then
                If cmbLagna.SelectedIndex > -1 Then
                    ' Index 0 of cmbHouse is not treated as a chosen house, so nothing is derived
                    ' until a later entry is selected.
                    If cmbHouse.SelectedIndex > 0 Then
                        cmbRasi.Enabled = False
                        ' Counts houses forward from the ascendant's rasi number, wrapping past
                        ' 12. For example, ascendant 10 and house 5 give 10 + 5 - 1 = 14, which
                        ' becomes 2, so rasis(2) is shown.
                        rs = Val(cmbLagna.SelectedItem.itemdata) + Val(cmbHouse.SelectedItem.itemdata) - 1
                        If rs > 12 Then rs = rs - 12
                        cmbRasi.Text = rasis(rs).item
                    End If
                End If
            End If
        ElseIf CurrTbName = enumPPTables.NavamsaPredictions Then
            If cmbHouse.Enabled Then
                If cmbNavamsa.SelectedIndex > -1 Then
                    If cmbHouse.SelectedIndex > 0 Then
                        cmbRasi.Enabled = False
                        ' Same count as the Lagna case, with the navamsa rasi in cmbNavamsa as the
                        ' starting sign.
                        rs = Val(cmbNavamsa.SelectedItem.itemdata) + Val(cmbHouse.SelectedItem.itemdata) - 1
                        If rs > 12 Then rs = rs - 12
                        cmbRasi.Text = rasis(rs).item
                    End If
                End If
            End If
        End If

        AvoidRecurse = False

    End Sub
    ''' <summary>
    ''' Works the other way from AutoSelectRasi: when a rasi is picked in an enabled cmbRasi, it
    ''' derives the house and disables cmbHouse. The shared AvoidRecurse flag makes it a no-op while
    ''' AutoSelectRasi is running.
    ''' </summary>
    Private Sub AutoSelectHouse()
        If AvoidRecurse Then Exit Sub
        AvoidRecurse = True
        Dim hs As Integer
        cmbHouse.Enabled = True
        If CurrTbName = enumPPTables.LagnaPredictions Then
            If cmbRasi.Enabled Then
                If cmbLagna.SelectedIndex > -1 Then
                    If cmbRasi.SelectedIndex > 0 Then
                        cmbHouse.Enabled = False
                        ' House is the rasi's distance from the ascendant, counted from 1 and
                        ' wrapped into 1 to 12. For example, rasi 3 and ascendant 10 give 3 - 10 +
                        ' 1 = -6, and adding 12 gives house 6.
                        hs = Val(cmbRasi.SelectedItem.itemdata) - Val(cmbLagna.SelectedItem.itemdata) + 1
                        If hs > 12 Then hs = hs - 12
                        If hs < 1 Then hs = hs + 12
                        cmbHouse.Text = housenames(hs).item
                    End If
                End If
            End If
        ElseIf CurrTbName = enumPPTables.NavamsaPredictions Then
            If cmbRasi.Enabled Then
                If cmbNavamsa.SelectedIndex > -1 Then
                    If cmbRasi.SelectedIndex > 0 Then
                        cmbHouse.Enabled = False
                        ' Same distance calculation as the Lagna case, measured from the sign
                        ' selected in cmbNavamsa.
                        hs = Val(cmbRasi.SelectedItem.itemdata) - Val(cmbNavamsa.SelectedItem.itemdata) + 1
                        If hs > 12 Then hs = hs - 12
                        If hs < 1 Then hs = hs + 12
                        cmbHouse.Text = housenames(hs).item
                    End If
                End If
            End If
        End If
        AvoidRecurse = False


    End Sub

    Private Sub cmbRasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRasi.Click

    End Sub

    Private Sub cmbRasi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Exits while AutoSelectRasi is writing cmbRasi.Text, so only a rasi the user picks drives
        ' the house derivation.
        If AvoidRecurse Then Exit Sub
        AutoSelectHouse()
        FetchRowData2()
    End Sub



    ''' <summary>
    ''' Each option button opens its own prediction table through OpenTable; the table value passed
    ''' is the only difference between these handlers.
    ''' </summary>
    Private Sub optHousePred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHousePred.Click
        OpenTable(enumPPTables.HousePredictions)
    End Sub

    Private Sub optPlanetPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlanetPred.Click
        OpenTable(enumPPTables.PlanetPredictions)
    End Sub

    Private Sub optLagnaPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLagnaPred.Click
        OpenTable(enumPPTables.LagnaPredictions)
    End Sub

    Private Sub optLagneshPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLagneshPred.Click
        OpenTable(enumPPTables.LagneshaPredictions)
    End Sub

    Private Sub optNavamsaPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNavamsaPred.Click
        OpenTable(enumPPTables.NavamsaPredictions)
    End Sub

    Private Sub optAspectsPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspectsPred.Click
        OpenTable(enumPPTables.AspectsNAssociations)
    End Sub

    Private Sub optVimDasaPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optVimDasaPred.Click
        OpenTable(enumPPTables.VimDasaPredictions)
    End Sub

    Private Sub optYoginiDasaPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optYoginiDasaPred.Click
        OpenTable(enumPPTables.YoginiDasaPredictions)
    End Sub

    Private Sub optLKDasaPred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLKDasaPred.Click
        OpenTable(enumPPTables.LKDasaPredictions)
    End Sub

    Private Sub optPanchang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPanchang.Click
        OpenTable(enumPPTables.PanchangPredictions)
    End Sub

    ''' <summary>
    ''' Returns 0 when no database file is set, or after a message when objDT or the table name is
    ''' missing. Otherwise it returns how many rows of SelectedTBName carry tbID in their tableID
    ''' column.
    ''' </summary>
    Private Function GetTableProgress(ByVal tbID As enumPPTables) As Integer
        Dim dt As DataTable
        GetTableProgress = 0
        Dim SQL As String
        If CurrDBFileName = "" Then Exit Function
        If objDT Is Nothing Then
            MsgBox("DB not selected")
            Exit Function
        End If
        If SelectedTBName = "" Then
            MsgBox("Table not selected")
            Exit Function
        End If
        SQL = ""
        ' The enum value goes into the SQL as a number, and the table name is inserted as it
        ' stands.
        SQL = "SELECT Count(id) FROM " & SelectedTBName & " WHERE tableID=" & Val(tbID)
        dt = objDT.GetDataTable(SQL, False)
        If Not dt Is Nothing Then
            ' A COUNT query returns one row, and its text value is converted to the Integer
            ' result.
            GetTableProgress = dt.Rows(0)(0).ToString
        End If
        dt = Nothing

    End Function

    ''' <summary>
    ''' An enabled cmdSave is taken to mean the record has changes. Cancel keeps the form open, and
    ''' No closes without saving.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim Ans As MsgBoxResult
        If cmdSave.Enabled Then
            Ans = MsgBox("Save changes before closing ?", MsgBoxStyle.YesNoCancel)
            Select Case Ans
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    ' After Yes, the form stays open if saving reports failure or leaves cmdSave
                    ' enabled.
                    If SaveCurrentRecord() = False Then Exit Sub
                    If cmdSave.Enabled Then
                        Exit Sub
                    End If
            End Select
        End If
        Me.Close()


    End Sub

    ''' <summary>
    ''' Only the last assignment remains on screen: the upper-cased folder and file name joined by a
    ''' backslash.
    ''' </summary>
    Private Sub SetFormCaption()
        Me.Text = Split(CurrDBFileName, ".")(0)
        Me.Text = "Data is getting saved in file : " & UCase(CurrDBFilePath & "\" & CurrDBFileName)
        Me.Text = UCase(CurrDBFilePath & "\" & CurrDBFileName)
    End Sub

    ''' <summary>
    ''' Asks repeatedly for a bare file name until it has no unwanted characters and no .mdb of that
    ''' name exists in CurrDBFilePath. A rejected entry is offered again as the default text. An
    ''' empty or cancelled entry ends the routine without changing anything.
    ''' </summary>
    Private Sub CreateNewPPmdb()
        Dim ans As String = "Provide a new database name without any extension : "
        ans = ans & vbCrLf & "( it should not have any punctuation marks like : " & vbCrLf & ", . ? ! % * : ; space " & vbCrLf & "etc )"
        Dim newdbName, preans As String
        preans = ""
        Dim headerans As String = "Create new file"
        Do
            newdbName = InputBox(ans, headerans, preans)
            newdbName = Trim(newdbName)
            If newdbName = "" Then Exit Sub
            If FileNameHasUnwantedCharacters(newdbName) Then
                preans = newdbName
            Else
                If Dir(CurrDBFilePath & "\" & newdbName & ".mdb") = "" Then
                    Exit Do
                Else
                    MsgBox("This file is already created, please change the name !")
                    preans = newdbName
                End If
            End If

        Loop

        ' Each step runs only if the one before it returned True. Once the file is created,
        ' CurrDBFileName and objDT already point to it, even if building the tables or blank
        ' records fails later.
        If CreateNewAccessDatabase(CurrDBFilePath & "\" & newdbName & ".mdb", True) Then
            MsgBox("The database got created as : " & vbCrLf & CurrDBFilePath & "\" & newdbName & ".mdb")
            CurrDBFileName = newdbName & ".mdb"
            objDT = New DataTierAccess(CurrDBFilePath, CurrDBFileName)

            If objDT.CreateTBAllInOne Then
                If SaveBlankRecordsInNewMDB() Then
                    SetFormCaption()
                    ' Appending an empty string turns the returned record ID into text for the
                    ' label.
                    lblID.Text = GetRecordID("") & ""
                End If
            End If
        End If
    End Sub

End Class
