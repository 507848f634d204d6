' Fills the import view with prediction texts from the [AllInOne] table of .mdb databases. The
' filter comes from the lagna, navamsa, house, planet and rasi combo selections and from the
' prediction table named by CurrTbName. Two grid methods query one database and add a header row
' and a definition row for each match straight to dgImport. PopulateImportDataTable runs similar
' queries but merges the results into dtImport instead. PopulateImportGridInChildThread resets
' dtImport and loads the current database through objDT. It records the row count in selfRowTo,
' then has AppendImportGridFromOtherDBs walk every other .mdb in the same folder, taking the
' dtImport or grid path according to useThreadingForImport.
Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

#Const enableThreading = True
    ''' <summary>
    ''' Queries one database for predictions of the table type in CurrTbName and adds the matches to
    ''' dgImport below any rows already there. Each combo yields 0 when hidden, unselected or set to
    ''' "Any". objDTthis is checked only after the combos are read, so Nothing just returns with the
    ''' grid unchanged.
    ''' </summary>
    Private Sub PopulateImportGridFromCurrentDB(ByVal objDTthis As DataTierAccess)
        Dim TempQuery As String = ""
        Dim dt As DataTable = Nothing
        Dim DT2Name As String = ""
        Dim WhereClause2 As String = ""
        Dim recCount As Integer = 0
        Dim clg, cnav, ch2 As Integer

        If cmbLagna.Visible Then
            If cmbLagna.SelectedIndex > -1 Then
                If cmbLagna.Text <> "Any" Then
                    clg = Val(cmbLagna.SelectedItem.itemdata)
                End If
            End If
        End If


        cnav = 0
        If cmbLagna.Visible Then
            If cmbNavamsa.SelectedIndex > -1 Then
                If cmbNavamsa.Text <> "Any" Then
                    cnav = Val(cmbNavamsa.SelectedItem.itemdata)
                End If
            End If
        End If
        ch2 = 0
        If cmbHouse.Visible Then
            If cmbHouse.SelectedIndex > -1 Then
                If cmbHouse.Text <> "Any" Then
                    ch2 = Val(cmbHouse.SelectedItem.itemdata)
                End If
            End If
        End If
        Dim cpt As Integer = 0
        If cmbPlanet.Visible Then
            If cmbPlanet.SelectedIndex > -1 Then
                If cmbPlanet.Text <> "Any" Then
                    cpt = Val(cmbPlanet.SelectedItem.itemdata)
                End If
            End If
        End If

        Dim crs As Integer = 0
        If cmbRasi.Visible Then
            If cmbRasi.SelectedIndex > -1 Then
                If cmbRasi.Text <> "Any" Then
                    crs = Val(cmbRasi.SelectedItem.itemdata)
                End If
            End If
        End If

        If objDTthis Is Nothing Then
            Exit Sub
        End If

        Select Case CurrTbName
            Case enumPPTables.HousePredictions, enumPPTables.PlanetPredictions
                DT2Name = "tableID=" & CurrTbName
                ' Worked example: house 0 and rasi 5 give "( house=0 OR rasi=5 )", house 4 and
                ' rasi 5 give "( house=4 AND rasi=5 )", and rasi 0 leaves just "( house=4 )".
                WhereClause2 = "( house=" & ch2 & IIf(crs > 0, IIf(ch2 = 0, " OR rasi=" & crs, " AND rasi=" & crs), "") & " )"
            Case enumPPTables.NavamsaPredictions, enumPPTables.LagnaPredictions
                DT2Name = "tableID=" & CurrTbName
                ' All four values are compared exactly, so a combo left on "Any" (0) only matches
                ' rows stored with 0 in that column.
                WhereClause2 = "( lagna=" & clg & " AND planet=" & cpt & " AND house=" & ch2 & " AND rasi=" & crs & ")"
            Case enumPPTables.LagneshaPredictions
                DT2Name = "tableID=" & CurrTbName
                ' recCount counts how many of planet, house and rasi are set, and that count picks
                ' the shape of the filter below; lagna is not used in this case.
                If cpt > 0 Then recCount = recCount + 1
                If ch2 > 0 Then recCount = recCount + 1
                If crs > 0 Then recCount = recCount + 1
                If recCount = 1 Then
                    WhereClause2 = ""
                    ' With one value set only one IIf contributes, e.g. house 4 alone gives " OR
                    ' house=4", and RemoveCommas is then called with "OR" on that string before it
                    ' is wrapped in brackets.
                    WhereClause2 = WhereClause2 & IIf(cpt > 0, " planet=" & cpt, "")
                    WhereClause2 = WhereClause2 & "" & IIf(ch2 > 0, " OR house=" & ch2, "")
                    WhereClause2 = WhereClause2 & "" & IIf(crs > 0, " OR rasi=" & crs, "")
                    WhereClause2 = RemoveCommas(WhereClause2, "OR")
                    WhereClause2 = "( " & WhereClause2 & " )"
                ElseIf recCount = 3 Then
                    WhereClause2 = "( planet=" & cpt & " AND house=" & ch2 & " AND rasi=" & crs & " )"
                Else
                    ' Reached with two values set, giving an AND of that pair, or with none. With
                    ' none, WhereClause2 ends as "(  )" and the query below keeps only the tableID
                    ' test, listing every row of the table.
                    WhereClause2 = ""
                    If cpt > 0 And ch2 > 0 Then
                        WhereClause2 = WhereClause2 & "planet=" & cpt & " AND house=" & ch2
                    ElseIf cpt > 0 And crs > 0 Then
                        WhereClause2 = WhereClause2 & "planet=" & cpt & " AND rasi=" & crs
                    ElseIf ch2 > 0 And crs > 0 Then
                        WhereClause2 = WhereClause2 & "house=" & ch2 & " AND rasi=" & crs
                    End If
                    WhereClause2 = "( " & WhereClause2 & " )"
                End If
            Case enumPPTables.None
                ' With no current table, a query runs only when the planet combo's item data is 1;
                ' it then asks the planet table for planet=3, house=0 and the lagna value used as
                ' rasi. Any other planet choice leaves WhereClause2 empty, so nothing is queried.
                If cpt = 1 Then
                    DT2Name = "tableID=" & enumPPTables.PlanetPredictions
                    WhereClause2 = "( planet=3 AND house=0 AND rasi=" & clg & " )"
                End If
        End Select
        ' An empty WhereClause2 skips the query, leaving dt as Nothing so the loop below adds no
        ' rows.
        If WhereClause2 <> "" Then
            ' Rows with an empty definition are left out since they have no text to show.
            TempQuery = "SELECT * FROM [AllInOne] WHERE definition<>''"
            TempQuery = TempQuery & " AND " & DT2Name
            If WhereClause2 <> "(  )" Then
                TempQuery = TempQuery & " AND " & WhereClause2
            End If
            dt = objDTthis.GetDataTable(TempQuery, False)
        End If
        If Not dt Is Nothing Then
            Dim sep As String = " , "
            Dim displayStr(4) As String
            Dim combinedDetails As String
            ' Lets the form process pending messages before the row loop fills the grid.
            Application.DoEvents()
            For i As Integer = 0 To dt.Rows.Count - 1
                combinedDetails = ""
                ' Each nonzero column adds a " , "-prefixed part. Planet, lagna, navamsa and rasi
                ' values are used as indexes into plnames and rasis to get display names, while
                ' lordofhouse and house are shown as numbers.
                If Val(dt.Rows(i).Item("planet")) > 0 Then
                    combinedDetails = combinedDetails & sep & "" & plnames(dt.Rows(i).Item("planet")).item
                End If

                If Val(dt.Rows(i).Item("lagna")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Lagna=" & rasis(dt.Rows(i).Item("lagna")).item
                End If

                If Val(dt.Rows(i).Item("lordofhouse")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Lord of=" & dt.Rows(i).Item("lordofhouse")
                End If

                If Val(dt.Rows(i).Item("navamsa")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Navamsa=" & rasis(dt.Rows(i).Item("navamsa")).item
                End If

                If Val(dt.Rows(i).Item("house")) > 0 Then
                    combinedDetails = combinedDetails & sep & "House=" & dt.Rows(i).Item("house")
                End If

                If Val(dt.Rows(i).Item("rasi")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Rasi=" & rasis(dt.Rows(i).Item("rasi")).item
                End If
                ' RemoveCommas gets the separator because every part, the first one included, was
                ' added with a leading " , ".
                combinedDetails = RemoveCommas(combinedDetails, sep)

                displayStr(0) = objDTthis.dbName & "(" & TableNames(dt.Rows(i).Item("tableID")) & ")"
                displayStr(1) = combinedDetails
                displayStr(2) = Trim(dt.Rows(i).Item("definition").ToString() & vbNullString)
                displayStr(3) = "Import"

                ' Each record takes two grid rows: a header with the database name, table name and
                ' details, then the definition text.
                dgImport.Rows.Add(displayStr(0) & " • " & displayStr(1))
                dgImport.Rows.Add(displayStr(2))

            Next i
        End If
        dt = Nothing
        Exit Sub
    End Sub

    ''' <summary>
    ''' Works like PopulateImportGridFromCurrentDB but queries the table searched before the current
    ''' one, adding those matches after the rows already in dgImport. Any CurrTbName other than the
    ''' cases below leaves the filter empty and adds nothing.
    ''' </summary>
    Private Sub AppendImportGridFromCurrentDBPreviousTables(ByVal objDTthis As DataTierAccess)
        Dim TempQuery As String = ""
        Dim dt As DataTable = Nothing
        Dim DT2Name As String = ""
        Dim WhereClause2 As String = ""
        Dim recCount As Integer = 0
        Dim clg, cnav, ch, cpt, crs As Integer

        If cmbLagna.Visible Then
            If cmbLagna.SelectedIndex > -1 Then
                If cmbLagna.Text <> "Any" Then
                    clg = Val(cmbLagna.SelectedItem.itemdata)
                End If
            End If
        End If


        cnav = 0
        If cmbLagna.Visible Then
            If cmbNavamsa.SelectedIndex > -1 Then
                If cmbNavamsa.Text <> "Any" Then
                    cnav = Val(cmbNavamsa.SelectedItem.itemdata)
                End If
            End If
        End If
        ch = 0
        If cmbHouse.Visible Then
            If cmbHouse.SelectedIndex > -1 Then
                If cmbHouse.Text <> "Any" Then
                    ch = Val(cmbHouse.SelectedItem.itemdata)
                End If
            End If
        End If

        cpt = 0
        If cmbPlanet.Visible Then
            If cmbPlanet.SelectedIndex > -1 Then
                If cmbPlanet.Text <> "Any" Then
                    cpt = Val(cmbPlanet.SelectedItem.itemdata)
                End If
            End If
        End If

        crs = 0
        If cmbRasi.Visible Then
            If cmbRasi.SelectedIndex > -1 Then
                If cmbRasi.Text <> "Any" Then
                    crs = Val(cmbRasi.SelectedItem.itemdata)
                End If
            End If
        End If

        If objDTthis Is Nothing Then
            Exit Sub
        End If

        Select Case CurrTbName

            Case enumPPTables.PlanetPredictions
                ' From the planet table, the earlier table searched is the house one, filtered on
                ' both house and rasi with AND.
                DT2Name = "tableID=" & enumPPTables.HousePredictions
                WhereClause2 = "( house=" & ch & " AND rasi=" & crs & " )"

            ' For the navamsa, lagnesha and lagna tables the planet table is searched. Lagna is
            ' forced to 0 whatever the lagna combo shows, so only rows stored with lagna 0 match,
            ' along with exact planet, house and rasi values.
            Case enumPPTables.NavamsaPredictions, enumPPTables.LagneshaPredictions, enumPPTables.LagnaPredictions
                DT2Name = "tableID=" & enumPPTables.PlanetPredictions
                clg = 0
                WhereClause2 = "( lagna=" & clg & " AND planet=" & cpt & " AND house=" & ch & " AND rasi=" & crs & ")"

        End Select
        If WhereClause2 <> "" Then
            TempQuery = "SELECT * FROM [AllInOne] WHERE definition<>''"
            TempQuery = TempQuery & " AND " & DT2Name
            If WhereClause2 <> "(  )" Then
                TempQuery = TempQuery & " AND " & WhereClause2
            End If
            dt = objDTthis.GetDataTable(TempQuery, False)
        End If
        If Not dt Is Nothing Then
            Dim sep As String = " , "
            Dim displayStr(4) As String
            Dim combinedDetails As String
            Application.DoEvents()
            For i As Integer = 0 To dt.Rows.Count - 1
                combinedDetails = ""
                If Val(dt.Rows(i).Item("planet")) > 0 Then
                    combinedDetails = combinedDetails & sep & "" & plnames(dt.Rows(i).Item("planet")).item
                End If

                If Val(dt.Rows(i).Item("lagna")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Lagna=" & rasis(dt.Rows(i).Item("lagna")).item
                End If

                If Val(dt.Rows(i).Item("lordofhouse")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Lord of=" & dt.Rows(i).Item("lordofhouse")
                End If

                If Val(dt.Rows(i).Item("navamsa")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Navamsa=" & rasis(dt.Rows(i).Item("navamsa")).item
                End If

                If Val(dt.Rows(i).Item("house")) > 0 Then
                    combinedDetails = combinedDetails & sep & "House=" & dt.Rows(i).Item("house")
                End If

                If Val(dt.Rows(i).Item("rasi")) > 0 Then
                    combinedDetails = combinedDetails & sep & "Rasi=" & rasis(dt.Rows(i).Item("rasi")).item
                End If
                combinedDetails = RemoveCommas(combinedDetails, sep)

                displayStr(0) = objDTthis.dbName & "(" & TableNames(dt.Rows(i).Item("tableID")) & ")"
                displayStr(1) = combinedDetails
                displayStr(2) = Trim(dt.Rows(i).Item("definition").ToString() & vbNullString)
                displayStr(3) = "Import"

                dgImport.Rows.Add(displayStr(0) & " • " & displayStr(1))
                dgImport.Rows.Add(displayStr(2))

            Next i
        End If
        dt = Nothing
        Exit Sub
    End Sub


    ''' <summary>
    ''' Loads import results from every other .mdb file in CurrDBFilePath, skipping the current
    ''' database by a case-insensitive name compare; nothing happens when the path is empty.
    ''' </summary>
    Private Sub AppendImportGridFromOtherDBs()
        Dim objDTOtherDBs As DataTierAccess = Nothing
        If CurrDBFilePath <> "" Then
            Dim fl
            ' Dir$ with a pattern starts the file enumeration and returns "" when no file matches,
            ' which ends the loop at once.
            fl = Dir$(CurrDBFilePath & "\*.mdb")
            While Not fl = ""
                If LCase(fl) = LCase(CurrDBFileName) Then
                    'skip current db populated in grid
                Else
                    objDTOtherDBs = New DataTierAccess(CurrDBFilePath, fl)
                    ' With useThreadingForImport set, results are merged into dtImport; otherwise
                    ' both grid methods add the current-table and previous-table matches straight
                    ' to dgImport.
                    If Me.useThreadingForImport = True Then
                        PopulateImportDataTable(objDTOtherDBs)
                    Else
                        PopulateImportGridFromCurrentDB(objDTOtherDBs)
                        AppendImportGridFromCurrentDBPreviousTables(objDTOtherDBs)

                    End If
                    objDTOtherDBs = Nothing
                End If
                ' Dir$ without arguments continues the enumeration begun above, so the loop relies
                ' on no other patterned Dir$ call running in between.
                fl = Dir$()
            End While
        End If

        objDTOtherDBs = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds dtImport from the current database and then from the other databases in the same
    ''' folder. dtImport is replaced before the visibility check, so when both the lagna and planet
    ''' combos are hidden it is left empty.
    ''' </summary>
    Private Sub PopulateImportGridInChildThread()
#If enableThreading Then
        dtImport = New DataTable
#End If
        If cmbLagna.Visible = False And cmbPlanet.Visible = False Then
            Exit Sub
        End If
        ' objDT supplies the current database's rows first.
        PopulateImportDataTable(objDT)

#If enableThreading Then
        If Not dtImport Is Nothing Then
            ' selfRowTo holds the row count after the current database's merge, taken before any
            ' other database is read.
            selfRowTo = dtImport.Rows.Count
        End If
#End If

#If enableThreading Then
        ' Depending on useThreadingForImport, the other databases go into dtImport or directly
        ' into dgImport.
        AppendImportGridFromOtherDBs()

        Exit Sub
#End If
    End Sub


    ''' <summary>
    ''' Builds the same kind of filter as the grid methods but merges the matches into dtImport
    ''' instead of the grid. House, planet and rasi values come from ch, cp and cr rather than from
    ''' the combos, and lagna is not used.
    ''' </summary>
    Private Sub PopulateImportDataTable(ByVal objDTthis As DataTierAccess)
        Dim TempQuery As String = ""
        Dim dt As DataTable = Nothing
        Dim DT2Name As String = ""
        Dim WhereClause2 As String = ""
        Dim recCount As Integer = 0


        Dim ch2, cpt, crs As Integer
        ch2 = ch
        cpt = cp
        crs = cr


        DT2Name = ""
        WhereClause2 = ""
        recCount = 0
        If objDTthis Is Nothing Then
            Exit Sub
        End If

        Select Case CurrTbName
            Case enumPPTables.PlanetPredictions
                ' From the planet table, the house table is searched with the same house/rasi rule
                ' as PopulateImportGridFromCurrentDB: rasi is ORed on when house is 0 and ANDed
                ' otherwise.
                DT2Name = "tableID=" & enumPPTables.HousePredictions
                WhereClause2 = "( house=" & ch2 & IIf(crs > 0, IIf(ch2 = 0, " OR rasi=" & crs, " AND rasi=" & crs), "") & " )"
            Case enumPPTables.NavamsaPredictions, enumPPTables.LagneshaPredictions
                ' tableID< takes every table whose id is below the current one, not just the one
                ' before it.
                DT2Name = "tableID<" & CurrTbName
                If cpt > 0 Then recCount = recCount + 1
                If ch2 > 0 Then recCount = recCount + 1
                If crs > 0 Then recCount = recCount + 1
                ' Uses the same split by count as PopulateImportGridFromCurrentDB; e.g. planet 2
                ' and rasi 5 with house 0 give "( planet=2 AND rasi=5 )".
                If recCount = 1 Then
                    WhereClause2 = ""
                    WhereClause2 = WhereClause2 & IIf(cpt > 0, " planet=" & cpt, "")
                    WhereClause2 = WhereClause2 & "" & IIf(ch2 > 0, " OR house=" & ch2, "")
                    WhereClause2 = WhereClause2 & "" & IIf(crs > 0, " OR rasi=" & crs, "")
                    WhereClause2 = RemoveCommas(WhereClause2, "OR")
                    WhereClause2 = "( " & WhereClause2 & " )"
                ElseIf recCount = 3 Then
                    WhereClause2 = "( planet=" & cpt & " AND house=" & ch2 & " AND rasi=" & crs & " )"
                Else
                    WhereClause2 = ""
                    If cpt > 0 And ch2 > 0 Then
                        WhereClause2 = WhereClause2 & "planet=" & cpt & " AND house=" & ch2
                    ElseIf cpt > 0 And crs > 0 Then
                        WhereClause2 = WhereClause2 & "planet=" & cpt & " AND rasi=" & crs
                    ElseIf ch2 > 0 And crs > 0 Then
                        WhereClause2 = WhereClause2 & "house=" & ch2 & " AND rasi=" & crs
                    End If
                    WhereClause2 = "( " & WhereClause2 & " )"
                End If
            Case enumPPTables.None
                ' Unlike the grid version, this runs for any planet selection and takes rasi from
                ' cr instead of from the lagna combo.
                DT2Name = "tableID=" & enumPPTables.PlanetPredictions
                WhereClause2 = "( planet=3 AND house=0 AND rasi=" & crs & " )"
        End Select
        If WhereClause2 <> "" Then
            TempQuery = "SELECT * FROM [AllInOne] WHERE definition<>''"
            TempQuery = TempQuery & " AND " & DT2Name
            ' "(  )", with planet, house and rasi all 0, lists every row of those tables.
            If WhereClause2 <> "(  )" Then
                TempQuery = TempQuery & " AND " & WhereClause2
            End If
            dt = objDTthis.GetDataTable(TempQuery, False)
            If Not dt Is Nothing Then
                ' Merge adds any columns of dt that dtImport lacks, so the first merge into an
                ' empty dtImport also gives it dt's schema.
                dtImport.Merge(dt)
            End If
        End If
        dt = Nothing

        Exit Sub
    End Sub


End Class
