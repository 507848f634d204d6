Imports System.Reflection

''' <summary>
''' The rules the jobs rest on: derived selectors, Save's refusals, file-name rules, the data tier,
''' the shared helpers and the client list reading.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub LagnaOrNavamsaWithHouseGivesTheRasiAndRasiGivesTheHouseAcrossTwelve()
        ProgramRun.Start(Sub(run)
                             Dim editor As frmPP = run.Editor()
                             ' In the Lagna and Navamsa tables, house and rasi are tied: picking a
                             ' house with the sign fills the rasi and locks it, and picking a rasi
                             ' fills and locks the house, counting round the twelve signs.
                             editor.optLagnaPred.PerformClick()
                             editor.cmbLagna.SelectedIndex = 10
                             editor.cmbHouse.SelectedIndex = 4
                             Assert.Equal("Vrishab", editor.cmbRasi.Text)
                             Assert.False(editor.cmbRasi.Enabled)
                             ' The house goes back to index 0 before the rasi is picked from the
                             ' other side.
                             editor.cmbHouse.SelectedIndex = 0
                             editor.cmbRasi.SelectedIndex = 3
                             Assert.Equal("House-5", editor.cmbHouse.Text)
                             Assert.False(editor.cmbHouse.Enabled)
                             ' The Navamsa table derives the rasi the same way, from its own sign
                             ' selector.
                             editor.optNavamsaPred.PerformClick()
                             editor.cmbNavamsa.SelectedIndex = 11
                             editor.cmbHouse.SelectedIndex = 2
                             Assert.Equal("Mesh", editor.cmbRasi.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub SaveWithoutTheTablesLeadingSelectorInsertsNothing()
        ProgramRun.Start(Sub(run)
                             Dim editor As frmPP = run.Editor()
                             ' Pairs of a table's option button and the selector Save needs filled
                             ' first; the three dasa tables all lead with cmbDL1, and Panchang
                             ' leads with cmbPlanet.
                             Dim leading = New Object() {
                                 editor.optHousePred, editor.cmbHouse, editor.optPlanetPred, editor.cmbPlanet,
                                 editor.optLagnaPred, editor.cmbLagna, editor.optLagneshPred, editor.cmbLordOf,
                                 editor.optNavamsaPred, editor.cmbNavamsa, editor.optVimDasaPred, editor.cmbDL1,
                                 editor.optYoginiDasaPred, editor.cmbDL1, editor.optLKDasaPred, editor.cmbDL1,
                                 editor.optPanchang, editor.cmbPlanet}
                             For i As Integer = 0 To leading.Length - 1 Step 2
                                 Dim selector As ComboBox = CType(leading(i + 1), ComboBox)
                                 CType(leading(i), RadioButton).PerformClick()
                                 editor.txtDefinition.Text = "Unplaced text"
                                 ' Save refuses and drops the missing selector open for the user.
                                 editor.cmdSave.PerformClick()
                                 Assert.True(selector.DroppedDown, CType(leading(i), RadioButton).Text)
                                 ' Closed again, so the next table starts with no list open.
                                 selector.DroppedDown = False
                             Next
                             ' 211 is the whole blank file, the per-table totals of a new file
                             ' added up, so none of the nine saves inserted a row.
                             Assert.Equal(211, run.Count("1=1"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub SeveralMatchingRecordsAreNeitherShownNorSavedOver()
        ProgramRun.Start(Sub(run)
                             ' A second record for house 3 of the House table, with forLanguage 1,
                             ' so two rows now match the combination.
                             Assert.True(New DataTierAccess(run.Folder, "pp.mdb").ExecuteCommand("INSERT INTO AllinOne (tableID,planet,lagna,lordofhouse,navamsa,house,rasi,definition,forLanguage) VALUES (1,0,0,0,0,3,0,'Second language',1)"))
                             Dim editor As frmPP = run.Editor()
                             editor.cmbHouse.SelectedIndex = 2
                             ' With two matches nothing is loaded: the text stays empty and the id
                             ' shows 0.
                             Assert.Equal("", editor.txtDefinition.Text)
                             Assert.Equal("0", editor.lblID.Text)
                             editor.txtDefinition.Text = "Third"
                             ' Save then has no single row to update and inserts nothing either:
                             ' still two rows, and Third nowhere.
                             editor.cmdSave.PerformClick()
                             Assert.Equal(2, run.Count("tableID=1 AND house=3"))
                             Assert.Equal(0, run.Count("definition='Third'"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub NewAndSaveAsAskAgainForANameWithPunctuationOrInUse()
        ProgramRun.Start(Sub(run)
                             For Each command As ToolStripMenuItem In {run.Main.mnuFileNew, run.Main.mnuFileSaveAs}
                                 ' Replies in order: bad.name and a b are refused for their
                                 ' punctuation and space, pp for an existing file whose notice
                                 ' takes the OK, and the fifth prompt is cancelled. Each command
                                 ' gets a fresh Dialogs, since the first one empties its queue.
                                 Dim asked As New Dialogs("bad.name|OK", "a b|OK", "pp|OK", "OK", "Cancel")
                                 Using asked
                                     command.PerformClick()
                                     ' Lets any queued dialog work finish before the replies are
                                     ' disposed.
                                     Application.DoEvents()
                                 End Using
                                 ' Five dialogs: the name prompt four times and the in-use notice
                                 ' once, as the fourth.
                                 Assert.Equal(5, asked.Texts.Count)
                                 Assert.Equal("This file is already created, please change the name !", asked.Texts(3))
                                 Assert.True({0, 1, 2, 4}.All(Function(i) asked.Texts(i).StartsWith("Provide a new database name")), command.Text)
                             Next
                             ' Neither command created a file: the folder still holds only pp.mdb.
                             Assert.Equal({"pp.mdb"}, Directory.GetFiles(run.Folder).Select(Function(f) Path.GetFileName(f)))
                             ' The untitled editor that New closed took its own button with it.
                             Assert.Equal({"pp"}, run.Buttons())
                         End Sub)
    End Sub

    <Fact>
    Public Sub DataTierInsertsACombinationOnceAndFindsNoTablesInANonDatabase()
        ProgramRun.Start(Sub(run)
                             Dim access As New DataTierAccess(run.Folder, "pp.mdb")
                             Dim insert As String = "INSERT INTO AllInOne (tableID,planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES (2,3,0,0,0,4,0,0)"
                             ' With the second argument True the insert goes through only for a
                             ' new combination: true the first time, false the second, and one row
                             ' in the end.
                             Assert.True(access.ExecuteCommand(insert, True))
                             Assert.False(access.ExecuteCommand(insert, True))
                             Assert.Equal(1, run.Count("tableID=2 AND planet=3 AND house=4"))
                             ' The name matches AllinOne although the insert wrote AllInOne, since
                             ' SQLite table names ignore case.
                             Assert.Contains("AllinOne", access.GetAllTableNames())
                             File.WriteAllText(Path.Combine(run.Folder, "notes.mdb"), "Not a database")
                             ' A text file and a missing file both give the single entry Nothing
                             ' instead of an error.
                             Assert.Equal({"Nothing"}, New DataTierAccess(run.Folder, "notes.mdb").GetAllTableNames())
                             Assert.Equal({"Nothing"}, New DataTierAccess(run.Folder, "missing.mdb").GetAllTableNames())
                         End Sub)
    End Sub

    <Fact>
    Public Sub SharedHelpersTrimFindSelectAndCheckNames()
        ' RemoveCommas trims commas and spaces from the ends only and keeps the inner comma; a
        ' second argument changes the trimmed character, and empty stays empty.
        Assert.Equal("a,b", RemoveCommas(" ,,a,b, "))
        Assert.Equal("x-y", RemoveCommas("--x-y--", "-"))
        Assert.Equal("", RemoveCommas(""))
        Dim numbers As New ComboBox()
        numbers.Items.AddRange(New Object() {"10", "20", "30"})
        ' FindListItem returns the index of the item matching the number, 20 at 1, or -1 when no
        ' item does, as with 40.
        Assert.Equal(1, FindListItem(numbers, 20, True))
        ' With the fourth argument True, 3 finds 30 at index 2, so that mode needs no whole-item
        ' match.
        Assert.Equal(2, FindListItem(numbers, 3, True, True))
        Assert.Equal(-1, FindListItem(numbers, 40, True))
        ' Letters and digits pass; a period, a space, ?, ; or % make the name unwanted.
        Assert.False(FileNameHasUnwantedCharacters("Client2024"))
        Assert.True({"a.b", "a b", "what?", "x;y", "50%"}.All(Function(n) FileNameHasUnwantedCharacters(n)))
        ProgramRun.Start(Sub(run)
                             Dim editor As frmPP = run.Editor()
                             editor.optLagnaPred.PerformClick()
                             ' 13 matches no Lagna item, so nothing is selected and -1 comes back.
                             Assert.Equal(-1, SelectComboItemIfFound(editor.cmbLagna, 13, True))
                             Assert.Equal(4, FindListItem(editor.cmbLagna, 5, False))
                             ' SelectComboItemIfFound gives the same index as FindListItem and
                             ' also selects it.
                             Assert.Equal(4, SelectComboItemIfFound(editor.cmbLagna, 5, True))
                             Assert.Equal("Simha", editor.cmbLagna.Text)
                             editor.cmbLagna.SelectedIndex = 0
                             ' Lookup by text works too: Simha is found at 4 from index 0, and
                             ' lowercase simha still finds it.
                             Assert.Equal(4, SelectComboItemIfFound(editor.cmbLagna, "Simha"))
                             Assert.Equal(4, FindListItem(editor.cmbLagna, "simha", True))
                         End Sub)
    End Sub

    <Fact>
    Public Sub ClientListsSkipBlankKeysAndEndAtEOF()
        ProgramRun.Start(Sub(run)
                             Dim ini As String = Path.Combine(run.Folder, "ppdata.ini")
                             File.WriteAllText(ini, "[tb1]" & vbLf & "L1=3,5" & vbLf & "L2=" & vbLf & "L3=4,6" & vbLf & "L4=EOF" & vbLf & "L5=7,8" & vbLf & "[tb2]" & vbLf & "L1=2,1,1" & vbLf)
                             ' A private method reached by reflection, called with the table
                             ' number and the ini path.
                             Dim read As MethodInfo = GetType(frmPP).GetMethod("GetClientDataForTable", BindingFlags.NonPublic Or BindingFlags.Instance)
                             Dim editor As frmPP = run.Editor()
                             ' Slot 0 stays Nothing; L1 and L3 fill slots 1 and 3, the blank L2
                             ' leaves Nothing in slot 2, and L5 is never reached because L4 reads
                             ' EOF.
                             Assert.Equal({Nothing, "3,5", Nothing, "4,6"}, read.Invoke(editor, New Object() {1, ini}))
                             ' tb2 has no EOF line and still ends after its single entry.
                             Assert.Equal({Nothing, "2,1,1"}, read.Invoke(editor, New Object() {2, ini}))
                             ' A missing ini file gives just the empty slot 0.
                             Assert.Equal({Nothing}, read.Invoke(editor, New Object() {1, Path.Combine(run.Folder, "none.ini")}))
                         End Sub)
    End Sub

    <Fact>
    Public Sub LalKitabPlanetAndPanchangItemFillTheirValueLists()
        ProgramRun.Start(Sub(run)
                             Dim editor As frmPP = run.Editor()
                             editor.optLKDasaPred.PerformClick()
                             ' In the LK dasa table the first selector's choice fills the second:
                             ' Any and three planets for index 1.
                             editor.cmbDL1.SelectedIndex = 1
                             Assert.Equal({"Any", "Ravi", "Chan", "Mang"}, ProgramRun.Texts(editor.cmbDL2))
                             editor.optPanchang.PerformClick()
                             editor.cmbPlanet.SelectedIndex = 1
                             ' In the Panchang table, planet index 1 turns the lagna selector into
                             ' the tithi list.
                             Dim tithis As String() = ProgramRun.Texts(editor.cmbLagna)
                             ' 31 fits one leading entry and two runs of fifteen: Shukla-3 sits at
                             ' 3 and Krishna-3 at 18, fifteen further on.
                             Assert.Equal(31, tithis.Length)
                             Assert.Equal({"Shukla-3", "Krishna-3"}, {tithis(3), tithis(18)})
                         End Sub)
    End Sub

End Class
