' Fills a new prediction database with blank rows, reads back filled entries, and shows
' suggestions in the form's import grid. SaveBlankRecordsInNewMDB sends one INSERT per key
' combination into the AllInOne table through the shared objDT connection, with each group tagged
' by a value from enumPPTables, so each prediction group starts with empty rows. liststuff_NR uses
' the same objDT to read the house and rasi keys of tableID 1 rows whose definition is filled, and
' joins them into one string. PopulateImportGridInMainThread rebuilds dgImport from the current
' table, earlier tables and other databases, then colours the rows to mark where imported
' suggestions begin. Each of these needs objDT to be set first.
Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row gets forLanguage 0, and every key column a group does not vary is set to 0, so a
    ''' row is told apart by its tableID plus one or two varying keys.
    ''' </summary>
    Private Function SaveBlankRecordsInNewMDB() As Boolean

        ' Errors do not stop the method, so a failing INSERT is skipped and the rest still run.
        ' The result is False when no database is open or Err still holds an error at the end.
        On Error Resume Next

        'Planets
        If objDT Is Nothing Then
            ' No DB means nothing is inserted, so this path reports failure.
            Return False
        End If

        Dim strQuery As String
        Dim h_counterx, tbID As Integer

        Dim totaliterations As Integer
        Dim xr As Integer
        Dim x As Integer

        '************************************************************************************************ 

        '************************************* PLANET NAMES  ******************************************** 

        tbID = enumPPTables.HousePredictions
        ' The tableID is written as the literal 1, and house runs 1 to 12, giving 12 rows with
        ' every other key 0.
        For x = 1 To 12 'all languages sublines for planets
            xr = 0
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(1, 0, 0, 0, 0, " & x & ", " & xr & ", 0)"
            objDT.ExecuteCommand(strQuery)

        Next

        '************************************* PLANETS ***************************************

        tbID = enumPPTables.PlanetPredictions
        ' Planets 2 through 10 give 9 rows, each with only the planet column set.
        h_counterx = 2
        totaliterations = 10
        While h_counterx <= totaliterations
            xr = 0
            x = 0
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(" & tbID & ", " & h_counterx & ", 0, 0, 0, " & x & ", " & xr & ", 0)"
            objDT.ExecuteCommand(strQuery)
            h_counterx = h_counterx + 1
        End While


        '*************************************** NAVAMSA  ******************************************

        tbID = enumPPTables.LagnaPredictions
        ' Lagna 1 to 12 goes into the lagna column. The planet value is the cleared
        ' totaliterations, so it is 0.
        For h_counterx = 1 To 12
            totaliterations = 0
            x = 0
            xr = 0
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", " & h_counterx & ", 0, 0, " & x & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next


        '**************************************  LAGNA  ********************************************

        tbID = enumPPTables.LagneshaPredictions


        ' Two lordofhouse values times house 0 to 12 give 2 × 13 = 26 rows. The While test is <=,
        ' so 12 is included, and h_counterx is reset to 0 before each inner pass.
        For x = 1 To 2
            h_counterx = 0
            While h_counterx <= 12

                totaliterations = 0
                xr = 0
                strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", 0, " & x & ", 0, " & h_counterx & ", " & xr & ", 0)"
                objDT.ExecuteCommand(strQuery)
                h_counterx = h_counterx + 1
            End While
        Next


        '**************************************  LORD OF HOUSE  ******************************************** 

        tbID = enumPPTables.NavamsaPredictions

        ' Navamsa 1 to 12 goes into the navamsa column with house 0, giving 12 rows.
        For x = 1 To 12
            h_counterx = 0
            totaliterations = 0
            xr = 0
            xr = 0
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", 0, 0, " & x & ", " & h_counterx & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next


        '************************************* ASHTAKAVARGA *******************************************

        tbID = enumPPTables.VimDasaPredictions

        For totaliterations = 2 To 10



            xr = 0
            h_counterx = 0
            xr = 0

            xr = 0
            ' From here the column list names navamsa before lordofhouse, so the fourth value
            ' (h_counterx) lands in navamsa. Here it is 0, and the loop variable 2 to 10 is
            ' written as planet.
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", 0, " & h_counterx & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next


        '************************************* YOGINI *******************************************

        tbID = enumPPTables.YoginiDasaPredictions

        ' One row is written per yoginiNames entry from index 1 up, so element 0 gets no row. The
        ' planet column holds the index and navamsa holds 1.
        For totaliterations = 1 To UBound(yoginiNames)
            xr = 0
            h_counterx = 1
            xr = 0
            xr = 0
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", 0, " & h_counterx & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next

        '************************************* LKPL *******************************************

        tbID = enumPPTables.LKDasaPredictions

        For totaliterations = 1 To UBound(lkplnames)
            xr = 0
            h_counterx = 1
            xr = 0
            xr = 0
            ' The planet value comes from the entry's itemData through Val, so itemData with no
            ' leading number yields 0; for example, itemData "7" writes planet 7.
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & Val(lkplnames(totaliterations).itemData) & ", 0, " & h_counterx & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next


        '************************************* RASI & TITHI ******************************************* 

        tbID = enumPPTables.PanchangPredictions


        ' Panchang rows use planet as a group number (1 rasis, 2 tithis, 3 nakshatras, 4 yogas, 5
        ' karans, 6 weekdays) and lagna as the item within it. xr keeps navamsa, house and rasi at
        ' 0.
        xr = 0

        totaliterations = 1

        xr = 0
        For x = 1 To UBound(rasis)

            ' Only the rasi group takes lagna from each entry's itemData. The later groups write
            ' the loop index itself.
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", " & Val(rasis(x).itemData) & ", " & xr & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next

        totaliterations = 2
        For x = 1 To UBound(tithis)


            ' For a tithis array with UBound 30, this writes rows with planet 2 and lagna 1 to 30.
            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", " & Val(x) & ", " & xr & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next

        '**************************************  NAKSHATRA  ********************************************
        totaliterations = 3
        For x = 1 To UBound(nakshatras)



            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", " & Val(x) & ", " & xr & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next


        '*************************************** YOGA ********************************************

        totaliterations = 4
        For x = 1 To UBound(yogas)

            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", " & Val(x) & ", " & xr & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next


        '************************************* KARAN ********************************************

        totaliterations = 5

        For x = 1 To UBound(karans)

            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", " & Val(x) & ", " & xr & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next

        ' The weekday group uses number 6, with one row per weekdays entry from index 1.
        totaliterations = 6

        For x = 1 To UBound(weekdays)

            strQuery = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" & tbID & ", " & totaliterations & ", " & Val(x) & ", " & xr & ", 0, " & xr & ", " & xr & ", 0)"

            objDT.ExecuteCommand(strQuery)
        Next

        Return Err.Number = 0

    End Function


    'the stuff listed here is fixed and does not varies with language
    Private Function liststuff_NR() As String

        Dim myDT As System.Data.DataTable

        ' An empty string is what each guard exit returns.
        liststuff_NR = ""
        Dim strData As String

        ' A missing file name exits without a message, while a missing connection or table name
        ' shows a message first.
        If CurrDBFileName = "" Then
            GoTo SortedBy_Exit
        End If

        If objDT Is Nothing Then
            MsgBox("DB not selected")
            GoTo SortedBy_Exit
        End If

        If SelectedTBName = "" Then
            MsgBox("Table not selected")
            GoTo SortedBy_Exit
        End If


        Dim strQuery As String
        strQuery = ""

        ' Only tableID 1 rows with a non-empty definition are listed, so the blank rows seeded
        ' above are left out.
        strQuery = "SELECT house,rasi FROM [AllInOne] WHERE tableID=1 AND definition<>''"

        ' If GetDataTable returns Nothing, the return value stays empty.
        myDT = objDT.GetDataTable(strQuery, False)
        If Not myDT Is Nothing Then
            Dim strHR As String
            Dim r, c As Integer
            strHR = ""
            For r = 0 To myDT.Rows.Count - 1
                strData = ""
                For c = 0 To myDT.Columns.Count - 1
                    ' Each cell is followed by "-", so a row with house 3 and rasi 0 builds "3-0-"
                    ' before RemoveCommas is applied with "-".
                    strData = strData & myDT.Rows(r).Item(c).ToString & "-"
                Next
                strData = RemoveCommas(strData, "-")
                ' Rows are joined with ",", and the whole string then goes through RemoveCommas
                ' with an empty second argument.
                strHR = strHR & strData & ","
            Next
            liststuff_NR = RemoveCommas(strHR, "")
        End If


' Every path, including the guard GoTo jumps, reaches this label and drops the table reference.
SortedBy_Exit:
        myDT = Nothing
        Exit Function

    End Function

    ''' <summary>
    ''' Rows from the current table come first and imported rows after, and the colouring below
    ''' depends on that order.
    ''' </summary>
    Private Sub PopulateImportGridInMainThread()
        'only a single DB is supported, and so grid must have only 1 DB col
        Me.Cursor = Cursors.WaitCursor
        With dgImport
            .Columns.Clear()
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowHeadersVisible = False
            .ReadOnly = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .DataSource = Nothing
            ' The grid is hidden while it is rebuilt, and DoEvents lets the form repaint in the
            ' meantime, so a half-filled grid is not shown.
            .Hide()
            Application.DoEvents()

            Dim allDBNames As String
            allDBNames = ""

            allDBNames = "Prediction"

            ' Splitting on "," lets a comma-separated list make several columns; the single name
            ' given here yields one column.
            Dim strDBNames() As String = allDBNames.Split(",")
            Dim i As Integer

            For i = 0 To strDBNames.Length - 1
                .Columns.Add(strDBNames(i), strDBNames(i))
            Next

            ' The column takes 90% of the grid width, so a 500-pixel grid gives a 450-pixel
            ' column.
            .Columns(0).Width = .Width * 0.9

            Dim importedRowsBegin As Integer

            ' The row count taken right after this call marks where imported rows start.
            PopulateImportGridFromCurrentDB(objDT)

            'what is # of previous rows?
            importedRowsBegin = .Rows.Count

            'now append from previous tables of the same DB
            AppendImportGridFromCurrentDBPreviousTables(objDT)

            'now append from OTHER DBs
            AppendImportGridFromOtherDBs()

            Dim rowCounter As Integer
            ' Even-index rows get height 20 and a coloured background, and odd rows get height 50
            ' with the default colour. An even row at or past the import boundary is Tomato
            ' instead of BurlyWood; with 4 rows from the current table, row 4 is the first Tomato
            ' row.
            For rowCounter = 0 To .Rows.Count - 1
                If (rowCounter Mod 2) = 0 Then
                    .Rows(rowCounter).Height = 20
                    .Rows(rowCounter).DefaultCellStyle.BackColor = Color.BurlyWood
                    If rowCounter >= importedRowsBegin Then
                        .Rows(rowCounter).DefaultCellStyle.BackColor = Color.Tomato
                    End If
                Else
                    .Rows(rowCounter).Height = 50
                End If
            Next

            ' The header text and a bold 10-point font are set just before the grid is shown
            ' again.
            .Columns(0).HeaderCell.Value = "Suggestions from all files (Dbl-Click to import)"
            .Columns(0).HeaderCell.Style.Font = New Font(.Font.Name, 10, FontStyle.Bold)
            .Show()

        End With
        ' The wait cursor set at the start is cleared only here, once the grid is filled and
        ' shown.
        Me.Cursor = Cursors.Default

    End Sub

End Class
