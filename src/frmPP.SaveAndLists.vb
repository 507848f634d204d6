' Saves the form's current selections as a row of the selected table, and keeps the definition
' text of the matching row current. It also builds the lookup arrays and combo boxes that supply
' those selections. SaveCurrentRecord asks GetRecordID for the one row that GetWhereClause
' matches, then either inserts a new row or updates the definition of the row whose id lblID
' shows. Editing txtDefinition turns saving back on through EnableDisableSave. The combos hold
' nothing until PopulateArraysAndControls copies ranges of the shared ItemNData arrays into them,
' and the dasa-level combos get a blank index-0 item from CopyCombo that ComboChange steps around.
Imports System.Data.OleDb

Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is set only on the last line, so every path that leaves through Exit Function
    ''' returns the default False, including the one taken after an insert. A row is inserted only
    ''' when lblID shows 0 and the lookup found neither an id nor a definition. A row is updated
    ''' only when the lookup's id equals lblID.
    ''' </summary>
    Friend Function SaveCurrentRecord() As Boolean
        ' When no data object exists, one attempt is made to create the database; if objDT is
        ' still Nothing, nothing can be saved.
        If objDT Is Nothing Then CreateNewPPmdb()
        If objDT Is Nothing Then Exit Function

        Dim mysql As String, sql1 As String

        Dim currDefn As String = ""
        ' Finds the row matching the current selections. currDefn returns that row's definition,
        ' "" when no row matched, or the marker "recordcount>1" when several did.
        Dim currID As Integer = GetRecordID(currDefn)

        GetCurrentValues()
        Dim myData As String

        If Val(lblID.Text) = 0 Then
            If currID = 0 Then
                ' An empty currDefn with id 0 means no row matched. The "recordcount>1" marker
                ' fails this test, so duplicate matches never lead to a further insert.
                If currDefn = "" Then                'New Record
                    mysql = "INSERT INTO " & SelectedTBName

                    ' An INSERT needs GetColumnNames and GetColumnValues to list the same columns
                    ' in the same order.
                    sql1 = "(" & GetColumnNames() & ") "
                    myData = "VALUES ( " & GetColumnValues() & " ) "
                    mysql = mysql & sql1 & myData
                    If objDT.ExecuteCommand(mysql) Then
                        EnableDisableSave(False)
                        ' Runs the lookup again with the same selections to read the new row's id,
                        ' so the next save takes the UPDATE path.
                        lblID.Text = CStr(GetRecordID("")) & ""
                    End If
                End If
                Exit Function
            Else
                ' A row already matches while lblID still shows 0, so nothing is written.
                Exit Function
            End If
        Else
            ' When the matched id differs from lblID, nothing is written, and control still
            ' reaches the Err check at the end.
            If currID = Val(lblID.Text) Then
                Dim mytxt As String = Trim(txtDefinition.Text)
                ' Doubling single quotes keeps the text inside the SQL literal; for example, it's
                ' becomes it''s. Only the definition column is changed.
                mytxt = Replace(mytxt, "'", "''")
                mysql = "UPDATE " & SelectedTBName & " SET definition='" & mytxt & "' WHERE id=" & currID
                If objDT.ExecuteCommand(mysql) Then
                    EnableDisableSave(False)
                Else
                    Exit Function
                End If
            End If
        End If
        ' Err.Number stays 0 unless a runtime error has been recorded in the VB Err object.
        SaveCurrentRecord = (Err.Number = 0)
    End Function

    ''' <summary>
    ''' Loads every row of the selected table and filters them in memory with DataTable.Select,
    ''' using GetWhereClause as the filter. Returns the id of the single matching row, or 0
    ''' otherwise. retDef is the second result: the row's definition, "" for no match, or
    ''' "recordcount&gt;1" for several. retDef is left untouched when no database file name is set.
    ''' </summary>
    Private Function GetRecordID(Optional ByRef retDef As String = "") As Integer
        If CurrDBFileName = "" Then Exit Function
        Dim retStr As Integer
        Dim myTab As DataTable

        retStr = 0
        ' Without a table name, the lookup jumps straight to the result line and returns 0.
        If SelectedTBName = "" Then MsgBox("Table not selected") : GoTo GoExit

        myTab = objDT.GetDataTable("SELECT * FROM [" & SelectedTBName & "]", False)
        If Not myTab Is Nothing Then
            Dim myWhere As String = ""
            myWhere = GetWhereClause()
            retDef = ""
            ' An empty filter skips the search, so retDef stays "" and 0 is returned, the same as
            ' when nothing matches.
            If myWhere <> "" Then
                Dim dr() As DataRow
                dr = myTab.Select(myWhere)
                If dr.Length = 1 Then
                    ' The id text is converted implicitly to the Integer result.
                    retStr = dr(0).Item("id").ToString()
                    retDef = dr(0).Item("definition").ToString() & ""
                ElseIf dr.Length = 0 Then
                    retDef = ""
                Else
                    ' This marker lets SaveCurrentRecord tell several matches apart from none,
                    ' since both return id 0.
                    retDef = "recordcount>1"
                End If
            End If
        Else
            MsgBox("Table not found")
        End If
        myTab = Nothing
GoExit:
        GetRecordID = retStr
    End Function

    Private Sub txtDefinition_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefinition.LostFocus
    End Sub

    Private Sub txtDefinition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefinition.TextChanged
        ' TextChanged fires for changes made from code as well as typing, so any change to the
        ' definition enables Save.
        EnableDisableSave(True)
    End Sub

    Private Function FillDataSet_NR() As Boolean
    End Function

    ''' <summary>
    ''' Each ItemNData pairs a display name with a number. Index 0 of most arrays is "Any", numbered
    ''' 0, and in those arrays each index equals its number, which lets CopyArrayToCombo take ranges
    ''' of numbers.
    ''' </summary>
    Friend Sub PopulateArraysAndControls()
        ReDim rasis(12)
        rasis(0) = New ItemNData("Any", 0)
        rasis(1) = New ItemNData("Mesh", 1)
        rasis(2) = New ItemNData("Vrishab", 2)
        rasis(3) = New ItemNData("Mithun", 3)
        rasis(4) = New ItemNData("Kark", 4)
        rasis(5) = New ItemNData("Simha", 5)
        rasis(6) = New ItemNData("Kanya", 6)
        rasis(7) = New ItemNData("Tula", 7)
        rasis(8) = New ItemNData("Vrischik", 8)
        rasis(9) = New ItemNData("Dhan", 9)
        rasis(10) = New ItemNData("Makar", 10)
        rasis(11) = New ItemNData("Kumbh", 11)
        rasis(12) = New ItemNData("Meen", 12)
        '*******  for planets
        ReDim plnames(13)
        plnames(0) = New ItemNData("Any", 0)
        plnames(1) = New ItemNData("Lagna", 1)
        plnames(2) = New ItemNData("Ravi", 2)
        plnames(3) = New ItemNData("Chan", 3)
        plnames(4) = New ItemNData("Mang", 4)
        plnames(5) = New ItemNData("Budh", 5)
        plnames(6) = New ItemNData("Guru", 6)
        plnames(7) = New ItemNData("Sukra", 7)
        plnames(8) = New ItemNData("Sani", 8)
        plnames(9) = New ItemNData("Rahu", 9)
        plnames(10) = New ItemNData("Ketu", 10)
        plnames(11) = New ItemNData("Uran", 11)
        plnames(12) = New ItemNData("Nept", 12)
        plnames(13) = New ItemNData("Pluto", 13)
        ReDim housenames(12)
        housenames(0) = New ItemNData("Any", 0)
        ' Houses are named by their number, for example "House-1" through "House-12".
        For i As Integer = 1 To 12
            housenames(i) = New ItemNData("House-" & i, i)
        Next
        '*******  for vimsottary
        ReDim vimplnames(9)
        ' This list follows its own planet order but keeps each planet's plnames number; for
        ' example, Ketu sits at slot 1 yet keeps 10, so the number identifies the planet, not its
        ' place.
        vimplnames(1) = New ItemNData("Ketu", 10)
        vimplnames(2) = New ItemNData("Sukra", 7)
        vimplnames(3) = New ItemNData("Ravi", 2)
        vimplnames(4) = New ItemNData("Chan", 3)
        vimplnames(5) = New ItemNData("Mang", 4)
        vimplnames(6) = New ItemNData("Rahu", 9)
        vimplnames(7) = New ItemNData("Guru", 6)
        vimplnames(8) = New ItemNData("Sani", 8)
        vimplnames(9) = New ItemNData("Budh", 5)

        ReDim yoginiNames(8)
        yoginiNames(0) = New ItemNData("Any", 0)
        yoginiNames(1) = New ItemNData("Mangala", 1)
        yoginiNames(2) = New ItemNData("Pingala", 2)
        yoginiNames(3) = New ItemNData("Dhanya", 3)
        yoginiNames(4) = New ItemNData("Bhramari", 4)
        yoginiNames(5) = New ItemNData("Bhadrika", 5)
        yoginiNames(6) = New ItemNData("Ulka", 6)
        yoginiNames(7) = New ItemNData("Siddha", 7)
        yoginiNames(8) = New ItemNData("Sankata", 8)

        '*******  for Lal Kitab
        ReDim lkplnames(9)
        lkplnames(0) = New ItemNData("Any", 0)
        'examples show ravi first but guru used/considered first in all examples
        'and in sample; hence, guru first (jupiter used/considered first)
        lkplnames(1) = New ItemNData("Guru", 6)
        lkplnames(2) = New ItemNData("Ravi", 2)
        lkplnames(3) = New ItemNData("Chan", 3)
        lkplnames(4) = New ItemNData("Sukra", 7)
        lkplnames(5) = New ItemNData("Mang", 4)
        lkplnames(6) = New ItemNData("Budh", 5)
        lkplnames(7) = New ItemNData("Sani", 8)
        lkplnames(8) = New ItemNData("Rahu", 9)
        lkplnames(9) = New ItemNData("Ketu", 10)

        ReDim panchangparams(6)
        panchangparams(0) = New ItemNData("Any", 0)
        panchangparams(1) = New ItemNData("Rasi", 1)
        panchangparams(2) = New ItemNData("Tithi", 2)
        panchangparams(3) = New ItemNData("Nakshatra", 3)
        panchangparams(4) = New ItemNData("Yoga", 4)
        panchangparams(5) = New ItemNData("Karan", 5)
        panchangparams(6) = New ItemNData("Weekday", 6)

        ReDim tithis(30)
        tithis(0) = New ItemNData("Any", 0)
        ' The number runs 1 to 30 across both halves: 16 gives "Krishna-1" and 30 gives
        ' "Krishna-15".
        For i As Integer = 1 To 15
            tithis(i) = New ItemNData("Shukla-" & i, i)
        Next
        For i As Integer = 16 To 30
            tithis(i) = New ItemNData("Krishna-" & i - 15, i)
        Next

        ReDim nakshatras(27)
        nakshatras(0) = New ItemNData("Any", 0)
        nakshatras(1) = New ItemNData("Ashwini", 1)
        nakshatras(2) = New ItemNData("Bharani", 2)
        nakshatras(3) = New ItemNData("Krittika", 3)
        nakshatras(4) = New ItemNData("Rohini", 4)
        nakshatras(5) = New ItemNData("Mrigasira", 5)
        nakshatras(6) = New ItemNData("Aardra", 6)
        nakshatras(7) = New ItemNData("Punarvasu", 7)
        nakshatras(8) = New ItemNData("Pushya", 8)
        nakshatras(9) = New ItemNData("Aslesha", 9)
        nakshatras(10) = New ItemNData("Magha", 10)
        nakshatras(11) = New ItemNData("P.phalgun", 11)
        nakshatras(12) = New ItemNData("U.phalgun", 12)
        nakshatras(13) = New ItemNData("Hasta", 13)
        nakshatras(14) = New ItemNData("Chitra", 14)
        nakshatras(15) = New ItemNData("Swati", 15)
        nakshatras(16) = New ItemNData("Visakha", 16)
        nakshatras(17) = New ItemNData("Anuradha", 17)
        nakshatras(18) = New ItemNData("Jyesta", 18)
        nakshatras(19) = New ItemNData("Mula", 19)
        nakshatras(20) = New ItemNData("P.ashad", 20)
        nakshatras(21) = New ItemNData("U.ashad", 21)
        nakshatras(22) = New ItemNData("Sravan", 22)
        nakshatras(23) = New ItemNData("Danishta", 23)
        nakshatras(24) = New ItemNData("Shatatara", 24)
        nakshatras(25) = New ItemNData("P.bhadra", 25)
        nakshatras(26) = New ItemNData("U.bhadra", 26)
        nakshatras(27) = New ItemNData("Revati", 27)

        ReDim yogas(27)
        yogas(0) = New ItemNData("Any", 0)
        yogas(1) = New ItemNData("Vishkumbh", 1)
        yogas(2) = New ItemNData("Priti", 2)
        yogas(3) = New ItemNData("Ayusman", 3)
        yogas(4) = New ItemNData("Sowbhagya", 4)
        yogas(5) = New ItemNData("Shobana", 5)
        yogas(6) = New ItemNData("Atiganda", 6)
        yogas(7) = New ItemNData("Sukarma", 7)
        yogas(8) = New ItemNData("Dhruti", 8)
        yogas(9) = New ItemNData("Shool", 9)
        yogas(10) = New ItemNData("Gand", 10)
        yogas(11) = New ItemNData("Vriddhi", 11)
        yogas(12) = New ItemNData("Dhruva", 12)
        yogas(13) = New ItemNData("Vyaghata", 13)
        yogas(14) = New ItemNData("Harsana", 14)
        yogas(15) = New ItemNData("Vajra", 15)
        yogas(16) = New ItemNData("Siddi", 16)
        yogas(17) = New ItemNData("Vyatipata", 17)
        yogas(18) = New ItemNData("Variyan", 18)
        yogas(19) = New ItemNData("Parigha", 19)
        yogas(20) = New ItemNData("Shiva", 20)
        yogas(21) = New ItemNData("Siddha", 21)
        yogas(22) = New ItemNData("Saadhya", 22)
        yogas(23) = New ItemNData("Shubh", 23)
        yogas(24) = New ItemNData("Shukal", 24)
        yogas(25) = New ItemNData("Brahma", 25)
        yogas(26) = New ItemNData("Indra", 26)
        yogas(27) = New ItemNData("Vaidhruti", 27)

        ReDim karans(11)
        karans(0) = New ItemNData("Any", 0)
        karans(1) = New ItemNData("Bav", 1)
        karans(2) = New ItemNData("Baalav", 2)
        karans(3) = New ItemNData("Kaolav", 3)
        karans(4) = New ItemNData("Taitil", 4)
        karans(5) = New ItemNData("Gar", 5)
        karans(6) = New ItemNData("Vanij", 6)
        karans(7) = New ItemNData("Vishti", 7)
        karans(8) = New ItemNData("Shakuni", 8)
        karans(9) = New ItemNData("Chatushpad", 9)
        karans(10) = New ItemNData("Naag", 10)
        karans(11) = New ItemNData("Kinstughna", 11)

        ReDim weekdays(7)
        weekdays(0) = New ItemNData("Any", 0)
        weekdays(1) = New ItemNData("Sunday", 1)
        weekdays(2) = New ItemNData("Monday", 2)
        weekdays(3) = New ItemNData("Tuesday", 3)
        weekdays(4) = New ItemNData("Wednesday", 4)
        weekdays(5) = New ItemNData("Thursday", 5)
        weekdays(6) = New ItemNData("Friday", 6)
        weekdays(7) = New ItemNData("Saturday", 7)

        ''*** populate all comboces
        CopyArrayToCombo(rasis, cmbLagna, 1, 12)
        CopyArrayToCombo(rasis, cmbNavamsa, 1, 12)
        CopyArrayToCombo(rasis, cmbRasi, 0, 12)
        ' Numbers 2 to 10 give the nine entries Ravi through Ketu. The skip value 1 lies outside
        ' that range, so it removes nothing.
        CopyArrayToCombo(plnames, cmbPlanet, 2, 10, 1)  'all planets except lagna and all higher ones
        CopyArrayToCombo(plnames, cmbLordOf, 2, 10)     'all planets except lagna and all higher ones
        ' Level 1 is filled in the Vimshottari order without "Any"; level 2 below lists the same
        ' planets with "Any", numbered 0, first.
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

        CopyArrayToCombo(housenames, cmbHouse)

        '*********  vimshottary
        With cmbDasaSys
            ' A blank choice matches no Case in cmbDasaSys_SelectedIndexChanged, so all lower
            ' levels stay hidden.
            .Items.Add("")
            .Items.Add("Vimshotari")
            .Items.Add("Ashtotari")
            .Items.Add("Lal-Kitab")
            .Items.Add("Varsh")
            .Items.Add("Yogini")
        End With
    End Sub

    ''' <summary>
    ''' Steps a combo by changeBy (negative means up), wrapping around and treating index 1 as the
    ''' first real item because index 0 holds the blank entry. Returns True only on a wrap. For
    ''' example, with 10 items (indexes 0 to 9), moving up from 1 gives 9 and True, moving down from
    ''' 9 gives 1 and True, and moving down from 5 gives 6 and False.
    ''' </summary>
    Private Function ComboChange(ByRef myCmb As ComboBox, changeBy As Integer) As Boolean
        ' '-ve for upward; +ve for downward
        If myCmb.SelectedIndex = 1 Then             'going beyond (upwards) first item
            If changeBy < 0 Then                    'going upward
                myCmb.SelectedIndex = myCmb.Items.Count - 1 'so last 
                ComboChange = True
            Else
                myCmb.SelectedIndex = myCmb.SelectedIndex + changeBy           'so get in middle
                ComboChange = False
            End If
        ElseIf myCmb.SelectedIndex = myCmb.Items.Count - 1 Then 'going beyond (downward) last item
            If changeBy < 0 Then            'going upward
                myCmb.SelectedIndex = myCmb.SelectedIndex + changeBy
                ComboChange = False
            Else
                myCmb.SelectedIndex = 1     'going downward; so reset to 1st
                ComboChange = True
            End If
        Else
            myCmb.SelectedIndex = myCmb.SelectedIndex + changeBy
            ComboChange = False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the dasa-level combos for the chosen system, resetting the labels and hiding levels
    ''' 2 to 4 first. Each branch then shows only the levels it uses. Varsh, a blank choice, and any
    ''' other text leave every lower level hidden, and cmbDL1 keeps its previous items.
    ''' </summary>
    Private Sub cmbDasaSys_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        lblDL2.Text = "Level-2 / Antar"
        lblDL3.Text = "Level-3 / Prati"
        lblDL2.Visible = False
        cmbDL2.Visible = False
        lblDL3.Visible = False
        cmbDL3.Visible = False
        lblDL4.Visible = False
        cmbDL4.Visible = False
        Select Case cmbDasaSys.Text
            Case "Vimshotari"
                lblDL2.Visible = True
                cmbDL2.Visible = True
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
                ' Each copy gets a blank first item followed by the same nine planet objects, so
                ' levels 2 to 4 have 10 entries with index 0 blank. Levels 3 and 4 are filled even
                ' though they stay hidden.
                CopyCombo(cmbDL1, cmbDL2)
                CopyCombo(cmbDL1, cmbDL3)
                CopyCombo(cmbDL1, cmbDL4)
            Case "Ashtotari"
                lblDL2.Visible = True
                cmbDL2.Visible = True
                'CHange of sequence of planets
                With cmbDL1
                    .Items.Clear()
                    ' This system lists eight planets in its own order, with no Ketu.
                    .Items.Add(New PlanetNames("Rahu", 9))
                    .Items.Add(New PlanetNames("Sukra", 7))
                    .Items.Add(New PlanetNames("Ravi", 2))
                    .Items.Add(New PlanetNames("Chan", 3))
                    .Items.Add(New PlanetNames("Mang", 4))
                    .Items.Add(New PlanetNames("Budh", 5))
                    .Items.Add(New PlanetNames("Sani", 8))
                    .Items.Add(New PlanetNames("Guru", 6))
                End With
                CopyCombo(cmbDL1, cmbDL2)
                CopyCombo(cmbDL1, cmbDL3)
                CopyCombo(cmbDL1, cmbDL4)
            Case "Yogini"
                lblDL2.Visible = True
                cmbDL2.Visible = True
                With cmbDL1
                    .Items.Clear()
                    ' Yogini entries are RasiNames items numbered 1 to 8, the same numbers used in
                    ' yoginiNames.
                    .Items.Add(New RasiNames("Mangala", 1))
                    .Items.Add(New RasiNames("Pingala", 2))
                    .Items.Add(New RasiNames("Dhanya", 3))
                    .Items.Add(New RasiNames("Bhramari", 4))
                    .Items.Add(New RasiNames("Bhadrika", 5))
                    .Items.Add(New RasiNames("Ulka", 6))
                    .Items.Add(New RasiNames("Siddha", 7))
                    .Items.Add(New RasiNames("Sankata", 8))
                End With
                CopyCombo(cmbDL1, cmbDL2)
                CopyCombo(cmbDL1, cmbDL3)
                CopyCombo(cmbDL1, cmbDL4)
            Case "Lal-Kitab"
                lblDL2.Text = "35-Year Cycles"
                lblDL3.Text = "Level-2 / Antar"
                lblDL2.Visible = True
                cmbDL2.Visible = True
                With cmbDL1
                    .Items.Clear()
                    ' Lal-Kitab uses plain strings in the Guru-first order of lkplnames, with no
                    ' numbers attached. Level 2 shows the three cycles, and level 3 is only
                    ' cleared.
                    .Items.Add("Guru")
                    .Items.Add("Ravi")
                    .Items.Add("Chan")
                    .Items.Add("Sukra")
                    .Items.Add("Mang")
                    .Items.Add("Budh")
                    .Items.Add("Sani")
                    .Items.Add("Rahu")
                    .Items.Add("Ketu")
                End With
                With cmbDL2
                    .Items.Clear()
                    .Items.Add("Cycle - 1")
                    .Items.Add("Cycle - 2")
                    .Items.Add("Cycle - 3")
                End With
                cmbDL3.Items.Clear()
            Case "Varsh"
        End Select
    End Sub

    ''' <summary>
    ''' Copies items fromIndex to toIndex of fromCombo into toCombo, clearing toCombo first. By
    ''' default the whole list is copied with a blank first item. The same item objects are added,
    ''' not new ones, so both combos hold the same objects. For example, nine source items with
    ''' default arguments give ten target items, with index 0 blank.
    ''' </summary>
    Private Sub CopyCombo(ByRef fromCombo As ComboBox, ByRef toCombo As ComboBox, Optional NoNull As Boolean = False, Optional fromIndex As Integer = -1, Optional toIndex As Integer = -1)
        Dim frmIndex As Integer = 0
        Dim toIndx As Integer = fromCombo.Items.Count - 1
        If fromIndex > -1 Then frmIndex = fromIndex
        If toIndex > -1 Then toIndx = toIndex
        toCombo.Items.Clear()
        If Not NoNull Then toCombo.Items.Add("")
        For i As Integer = frmIndex To toIndx
            toCombo.Items.Add(fromCombo.Items.Item(i))
        Next
    End Sub

    ''' <summary>
    ''' Fills toCombo in order of item number, not array position. For each number from fromIndex to
    ''' toIndex, it searches the whole array for the element carrying that number. The default range
    ''' ends at UBound, which matches the arrays whose numbers equal their indexes. Numbers with no
    ''' element, and the skip number, add nothing.
    ''' </summary>
    Private Sub CopyArrayToCombo(ByRef fromArray() As ItemNData, ByRef toCombo As ComboBox, Optional fromIndex As Integer = -1, Optional toIndex As Integer = -1, Optional skipIndex As Integer = -1)
        Dim frmIndex As Integer = 0
        Dim toIndx As Integer = UBound(fromArray)
        Dim skipIndx As Integer = -1
        If fromIndex > -1 Then frmIndex = fromIndex
        If toIndex > -1 Then toIndx = toIndex
        If skipIndex > -1 Then skipIndx = skipIndex
        toCombo.Items.Clear()
        For i As Integer = frmIndex To toIndx
            Dim j As Integer
            For j = 0 To UBound(fromArray)
                ' The first element carrying number i is added and the search stops. When i is the
                ' skip number, the search runs on, and any later element with that number is
                ' skipped as well.
                If Val(fromArray(j).itemData) = i Then
                    If Val(fromArray(j).itemData) <> skipIndx Then
                        toCombo.Items.Add(fromArray(j))
                        Exit For
                    End If
                End If
            Next j
        Next i
    End Sub

End Class
