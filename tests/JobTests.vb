Imports System.Drawing
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test a job, each through the program's own windows, menus and buttons on a fresh data folder.
''' </summary>
Public Class JobTests

    ''' <summary>Runs the start driver on a command line and gives what it printed.</summary>
    Friend Shared Function StartShows(ByVal ParamArray args() As String) As String
        ' Puts the test assembly's own exe, the start driver, in front of the arguments and wraps
        ' every item in double quotes, so a temp folder path with spaces still arrives as one
        ' argument.
        Dim quoted = args.Prepend(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PersonalPredictions.Tests.exe")).Select(Function(a) """" & a & """")
        ' Redirecting output needs UseShellExecute off; the driver runs under mono as a child
        ' process, apart from this test's thread.
        Using started As Process = Process.Start(New ProcessStartInfo("mono", String.Join(" ", quoted)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' ReadToEnd returns only once the child closes its output, so the text is complete
            ' before the exit check.
            Dim shown As String = started.StandardOutput.ReadToEnd()
            ' The 60-second cap turns a hung driver into a failed assertion instead of a stalled
            ' run.
            Assert.True(started.WaitForExit(60000))
            Return shown
        End Using
    End Function

    ''' <summary>
    ''' Acts as a user click on a row: the current cell moves there first, then the grid's protected
    ''' click or double-click handler runs and raises the events the program listens to.
    ''' </summary>
    Friend Shared Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal twice As Boolean = False)
        ' DataGridView refuses a hidden cell as the current cell, so the first visible one in the
        ' row is taken.
        grid.CurrentCell = grid.Rows(row).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        ' The event arguments always name column 0 and the given row, whichever cell became
        ' current.
        GetType(DataGridView).GetMethod(If(twice, "OnCellDoubleClick", "OnCellClick"), BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(0, row)})
    End Sub

    ''' <summary>
    ''' Writes straight to the file through the data tier, behind the open editor's back, so a test
    ''' can set up a record before the editor reads it.
    ''' </summary>
    Friend Shared Sub SetText(ByVal run As ProgramRun, ByVal where As String, ByVal text As String, Optional ByVal fileName As String = "pp.mdb")
        ' The text is pasted into the SQL between single quotes, so it must contain none; where is
        ' a raw condition such as tableID=1 AND house=3.
        Assert.True(New DataTierAccess(run.Folder, fileName).ExecuteCommand("UPDATE AllinOne SET definition='" & text & "' WHERE " & where))
    End Sub

    <Fact>
    Public Sub StartOpensTheDefaultFileAtTheHouseTable()
        ProgramRun.Start(Sub(run)
                             ' The driver, given the folder and pp.mdb, must print a line for the
                             ' file's button and one for its editor, open at the House table with
                             ' empty selectors.
                             Dim shown As String = StartShows(run.Folder, "pp.mdb")
                             Assert.Contains("button pp" & vbLf, shown)
                             Assert.Contains("editor pp.mdb table=House selectors=,", shown)
                             ' Cuts the output at every = and x; the fourth piece, read up to its
                             ' next x, must be a number over 800. The whole output serves as the
                             ' failure message.
                             Assert.True(CInt(shown.Split("=x".ToCharArray())(3).Split("x"c)(0)) > 800, shown)
                             ' Then the program itself, given only the folder, must exit with code
                             ' 0 within 30 seconds.
                             Dim alone As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PersonalPredictions.exe") & """ """ & run.Folder & """") With {.UseShellExecute = False})
                             Assert.True(alone.WaitForExit(30000))
                             Assert.Equal(0, alone.ExitCode)
                         End Sub)
    End Sub

    <Fact>
    Public Sub StartAtATableSetsItsSelectors()
        ' With the extra argument 3*5 the editor must report the Lagna table with Simha in its
        ' first selector and Any in the other three.
        ProgramRun.Start(Sub(run) Assert.Contains("editor pp.mdb table=Lagna selectors=Simha,Any,Any,Any", StartShows(run.Folder, "pp.mdb", "3*5")))
    End Sub

    <Fact>
    Public Sub FileNewCreatesTheDatabaseAndOpensItsEditor()
        ' The folder starts empty and no file is open, so New has to build the database from
        ' nothing.
        ProgramRun.Start(Sub(run)
                             ' Replies go in order: second is typed into the name box and OK
                             ' clicked, then each of the next two dialogs is answered OK.
                             Using New Dialogs("second|OK", "OK", "OK")
                                 run.Main.mnuFileNew.PerformClick()
                             End Using
                             ' The record count of each tableID in the new file, written as
                             ' id:count.
                             Dim perTable = From row In run.Query("SELECT tableID, count(*) FROM AllinOne GROUP BY tableID ORDER BY tableID", "second.mdb").Rows.Cast(Of DataRow)() Select row(0) & ":" & row(1)
                             ' These totals add up to 211, the figure
                             ' SaveWithoutTheTablesLeadingSelectorInsertsNothing expects for the
                             ' whole table; tableIDs 6, 8 and 9 get no records.
                             Assert.Equal("1:12 2:9 3:12 4:26 5:12 7:9 10:8 11:9 12:114", String.Join(" ", perTable))
                             ' The file is an SQLite database despite its .mdb name, and New must
                             ' have created the index named u1.
                             Assert.Equal(1, run.Query("SELECT * FROM sqlite_master WHERE type='index' AND name='u1'", "second.mdb").Rows.Count)
                             ' The new file opens in its own editor and gains a toolbar button
                             ' named without its extension.
                             Assert.True(run.Editor("second.mdb").Visible)
                             Assert.Contains("second", run.Buttons())
                             ' copy is typed as the new name; the question that follows is
                             ' answered No.
                             Using New Dialogs("copy|OK", "No")
                                 run.Main.mnuFileSaveAs.PerformClick()
                             End Using
                             ' Save As leaves the copy on disk under the typed name plus .mdb.
                             Assert.True(File.Exists(Path.Combine(run.Folder, "copy.mdb")))
                         End Sub, False)
    End Sub

    <Fact>
    Public Sub FileOpenOpensADatabaseWithItsButton()
        ProgramRun.Start(Sub(run)
                             ' A second file for the open dialog to pick, while pp.mdb stays open
                             ' from the run's start.
                             File.Copy(Path.Combine(run.Folder, "pp.mdb"), Path.Combine(run.Folder, "other.mdb"))
                             ' The full path is typed into the open dialog's file name box and
                             ' Open is clicked.
                             Using New Dialogs(Path.Combine(run.Folder, "other.mdb") & "|Open")
                                 run.Main.mnuFileOpen.PerformClick()
                             End Using
                             Assert.True(run.Editor("other.mdb").Visible)
                             ' Buttons follow the order of opening and show names without .mdb.
                             Assert.Equal({"pp", "other"}, run.Buttons())
                             Using New Dialogs(Path.Combine(run.Folder, "pp.mdb") & "|Open")
                                 run.Main.mnuFileOpen.PerformClick()
                             End Using
                             ' Opening pp.mdb again adds neither an editor nor a button: still two
                             ' MDI children and the same two buttons.
                             Assert.Equal(2, run.Main.MdiChildren.Length)
                             Assert.Equal({"pp", "other"}, run.Buttons())
                         End Sub)
    End Sub

    <Fact>
    Public Sub FileSaveAsCopiesTheCurrentFile()
        ProgramRun.Start(Sub(run)
                             ' Changed on disk before Save As, so the copy can hold Third only if
                             ' the file's contents are copied.
                             SetText(run, "tableID=1 AND house=3", "Third")
                             Using New Dialogs("copy|OK", "No")
                                 run.Main.mnuFileSaveAs.PerformClick()
                             End Using
                             Assert.Equal(1, run.Count("definition='Third'", "copy.mdb"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub EachTableButtonListsItsRecordsWithNames()
        ProgramRun.Start(Sub(run)
                             Dim editor As frmPP = run.Editor()
                             ' Groups of four: a table's option button, its row count, a column
                             ' index and the text expected in that column of the first row. The
                             ' counts equal the per-table totals of a new file in tableID order,
                             ' 26 for tableID 4 for example.
                             Dim expected = New Object() {
                                 editor.optHousePred, 12, 2, "Any",
                                 editor.optPlanetPred, 9, 1, "Ravi",
                                 editor.optLagnaPred, 12, 1, "Mesh",
                                 editor.optLagneshPred, 26, 2, "Any",
                                 editor.optNavamsaPred, 12, 1, "Mesh",
                                 editor.optVimDasaPred, 9, 1, "Ravi",
                                 editor.optYoginiDasaPred, 8, 1, "Mangala",
                                 editor.optLKDasaPred, 9, 1, "Ravi",
                                 editor.optPanchang, 114, 1, "Rasi"}
                             ' Step 4 walks one group at a time: i+1 is the count, i+2 the column,
                             ' i+3 the text.
                             For i As Integer = 0 To expected.Length - 1 Step 4
                                 CType(expected(i), RadioButton).PerformClick()
                                 Assert.Equal(expected(i + 1), editor.dg1.Rows.Count)
                                 Assert.Equal(expected(i + 3), editor.dg1.Rows(0).Cells(CInt(expected(i + 2))).Value.ToString())
                             Next
                             ' After the loop the Panchang table is still shown; its row 14 must
                             ' read Tithi and Shukla-3 in columns 1 and 2.
                             Assert.Equal("Tithi Shukla-3", editor.dg1.Rows(14).Cells(1).Value.ToString() & " " & editor.dg1.Rows(14).Cells(2).Value.ToString())
                         End Sub)
    End Sub

    <Fact>
    Public Sub SelectorsOrAGridRowLoadTheRecord()
        ProgramRun.Start(Sub(run)
                             ' House 3 of the House table gets its text before the editor first
                             ' reads it.
                             SetText(run, "tableID=1 AND house=3", "Third")
                             Dim editor As frmPP = run.Editor()
                             ' Index 2 of the house selector is house 3 in this table, so that
                             ' record's text loads.
                             editor.cmbHouse.SelectedIndex = 2
                             Assert.Equal("Third", editor.txtDefinition.Text)
                             ' Index 0 has no text to load here, and the text box must be cleared.
                             editor.cmbHouse.SelectedIndex = 0
                             Assert.Equal("", editor.txtDefinition.Text)
                             ' Grid row 2 is the house 3 record; clicking it sets the selector
                             ' back and reloads the text.
                             ClickCell(editor.dg1, 2)
                             Assert.Equal("House-3", editor.cmbHouse.Text)
                             Assert.Equal("Third", editor.txtDefinition.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub SaveInsertsANewCombinationAndUpdatesALoadedOne()
        ProgramRun.Start(Sub(run)
                             Dim editor As frmPP = run.Editor()
                             ' In the Planet table, planet index 0 and house index 3 are stored as
                             ' planet 2 and house 3, as the query below pins.
                             editor.optPlanetPred.PerformClick()
                             editor.cmbPlanet.SelectedIndex = 0
                             editor.cmbHouse.SelectedIndex = 3
                             editor.txtDefinition.Text = "Ravi in the third"
                             ' No record has this combination yet, so Save inserts one and shows
                             ' its new id.
                             editor.cmdSave.PerformClick()
                             Dim saved As DataTable = run.Query("SELECT id FROM AllinOne WHERE tableID=2 AND planet=2 AND house=3 AND definition='Ravi in the third'")
                             Assert.Equal(1, saved.Rows.Count)
                             Assert.Equal(saved.Rows(0)(0).ToString(), editor.lblID.Text)
                             editor.txtDefinition.Text = "Ravi, changed"
                             ' A second Save with that id loaded updates the same row: its text
                             ' changes and the combination still counts once.
                             editor.cmdSave.PerformClick()
                             Assert.Equal(1, run.Count("id=" & editor.lblID.Text & " AND definition='Ravi, changed'"))
                             Assert.Equal(1, run.Count("tableID=2 AND planet=2 AND house=3"))
                             ' After writing, the Save button must be disabled.
                             Assert.False(editor.cmdSave.Enabled)
                         End Sub)
    End Sub

    <Fact>
    Public Sub ConfirmedDeleteRemovesTheRecordAndKeepsItsText()
        ProgramRun.Start(Sub(run)
                             ' Gives the House 3 record a text, so the delete has something to put
                             ' on the clipboard.
                             SetText(run, "tableID=1 AND house=3", "Third")
                             Dim editor As frmPP = run.Editor()
                             ' Loads the record, so Delete knows which row to remove.
                             ClickCell(editor.dg1, 2)
                             Using New Dialogs("Yes")
                                 editor.cmdDelete.PerformClick()
                             End Using
                             Assert.Equal(0, run.Count("tableID=1 AND house=3"))
                             ' The grid loses just that row, going from 12 to 11, and its
                             ' DataTable keeps no row whose house is the string 3.
                             Assert.Equal(11, editor.dg1.Rows.Count)
                             Assert.Empty(CType(editor.dg1.DataSource, DataTable).Select("house='3'"))
                             ' The deleted text lands on the clipboard, which Windows Forms
                             ' reaches only from an STA thread, as ProgramRun sets up.
                             Assert.Equal("Third", Clipboard.GetText())
                             Assert.Equal("", editor.txtDefinition.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub CloseAsksToSaveUnsavedText()
        ProgramRun.Start(Sub(run)
                             File.Copy(Path.Combine(run.Folder, "pp.mdb"), Path.Combine(run.Folder, "other.mdb"))
                             ' Opens a second editor through the private routine that
                             ' ProgramRun.Open also calls; the editor tested below is still the
                             ' one for pp.mdb.
                             run.CallMain("OpenExistingPPForm", run.Folder, "other.mdb", True)
                             Dim editor As frmPP = run.Editor()
                             editor.cmbHouse.SelectedIndex = 2
                             editor.txtDefinition.Text = "Closing words"
                             ' Cancel on the save question keeps the editor open with its text.
                             Using New Dialogs("Cancel")
                                 editor.cmdClose.PerformClick()
                             End Using
                             Assert.False(editor.IsDisposed)
                             ' Yes saves the typed text and then closes the editor.
                             Using New Dialogs("Yes")
                                 editor.cmdClose.PerformClick()
                             End Using
                             Assert.True(editor.IsDisposed)
                             ' The saved row is the house 3 combination that index 2 selected.
                             Assert.Equal(1, run.Count("tableID=1 AND house=3 AND definition='Closing words'"))
                             ' Closing the editor takes its toolbar button away, leaving only the
                             ' one for other.mdb.
                             Assert.Equal({"other"}, run.Buttons())
                         End Sub)
    End Sub

    <Fact>
    Public Sub ImportListsAnotherFilesPredictionAndDoubleClickTakesIt()
        ProgramRun.Start(Sub(run)
                             File.Copy(Path.Combine(run.Folder, "pp.mdb"), Path.Combine(run.Folder, "other.mdb"))
                             ' Only the copy gets this text; pp.mdb is left as it was.
                             SetText(run, "tableID=1 AND house=3", "Third from other", "other.mdb")
                             Dim editor As frmPP = run.Editor()
                             editor.cmbHouse.SelectedIndex = 2
                             ' Ticking import lists other.mdb's record for the selected
                             ' combination: first a heading row naming the file, table and
                             ' combination, then its text.
                             editor.chkImport.Checked = True
                             Dim rows = editor.dgImport.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value.ToString()).ToList()
                             Assert.Equal({"other.mdb(House) • House=3", "Third from other"}, rows)
                             ' Double-clicking the text row, index 1, takes it into the editor
                             ' after a From line naming the source file without .mdb.
                             ClickCell(editor.dgImport, 1, True)
                             Assert.Equal("From : other" & vbCrLf & "Third from other", editor.txtDefinition.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAClientAddsItsRecordsAndShowsItsChart()
        ProgramRun.Start(Sub(run)
                             Dim client As String = Path.Combine(run.Folder, "Asha")
                             Directory.CreateDirectory(client)
                             ' A client is a subfolder holding ppdata.ini: section tbN holds
                             ' records for tableID N, one per L key, up to a key that reads EOF.
                             ' L1 of tb1 is blank and must add nothing.
                             File.WriteAllText(Path.Combine(client, "ppdata.ini"), "[tb1]" & vbLf & "L1=" & vbLf & "L2=3,5" & vbLf & "L3=EOF" & vbLf & "[tb2]" & vbLf & "L1=4,7,9" & vbLf & "L2=EOF" & vbLf)
                             ' Any small image saved as spasht.jpg serves as the client's chart.
                             Using chart As New Bitmap(20, 20)
                                 chart.Save(Path.Combine(client, "spasht.jpg"), Imaging.ImageFormat.Jpeg)
                             End Using
                             Dim editor As frmPP = run.Editor()
                             editor.tbsRight.SelectedIndex = 1
                             Assert.Equal({"-", "Asha"}, ProgramRun.Texts(editor.cmbClients))
                             editor.chkStretch.Checked = True
                             ' Choosing the client writes its records: tb1's 3,5 becomes house 3
                             ' and rasi 5 in table 1, and tb2's 4,7,9 becomes planet 4, house 7
                             ' and rasi 9 in table 2.
                             editor.cmbClients.SelectedIndex = 1
                             Assert.Equal(1, run.Count("tableID=1 AND house=3 AND rasi=5"))
                             ' The blank L1 line leaves no house 0 record behind.
                             Assert.Equal(0, run.Count("tableID=1 AND house=0"))
                             Assert.Equal(1, run.Count("tableID=2 AND planet=4 AND house=7 AND rasi=9"))
                             Assert.NotNull(editor.picClient.Image)
                             ' Client-only hides every grid row but the client's; rasi 5 shows by
                             ' its name, Simha.
                             editor.chkClientOnly.Checked = True
                             Dim shown = editor.dg1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).Select(Function(r) r.Cells(1).Value & " " & r.Cells(2).Value.ToString())
                             Assert.Equal({"3 Simha"}, shown)
                         End Sub)
    End Sub

    <Fact>
    Public Sub AToolbarButtonBringsItsFileToTheFront()
        ProgramRun.Start(Sub(run)
                             File.Copy(Path.Combine(run.Folder, "pp.mdb"), Path.Combine(run.Folder, "other.mdb"))
                             run.CallMain("OpenExistingPPForm", run.Folder, "other.mdb", True)
                             ' Opening a file makes its editor the active MDI child.
                             Assert.Same(run.Editor("other.mdb"), run.Main.ActiveMdiChild)
                             ' A mouse click, which is what raises the toolbar's ItemClicked.
                             Dim button As Rectangle = run.Main.tsPPForms.Items(0).Bounds
                             ' The events are sent in the order a real left click produces them,
                             ' at a point just inside item 0, the pp button.
                             For Each handler As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
                                 GetType(ToolStrip).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(run.Main.tsPPForms, New Object() {New MouseEventArgs(MouseButtons.Left, 1, button.X + 2, button.Y + 2, 0)})
                             Next
                             Assert.Same(run.Editor(), run.Main.ActiveMdiChild)
                             ' The active file's button is marked with this orange.
                             Assert.Equal(Color.FromArgb(250, 150, 0), run.Main.tsPPForms.Items(0).BackColor)
                             ' The Window menu's list of open files does the same.
                             Dim entry = run.Main.mnuWindow.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text.EndsWith(" " & run.Editor("other.mdb").Text))
                             ' The entry was found by its ending, a space and the editor's title;
                             ' clicking it activates that editor.
                             entry.PerformClick()
                             ' Lets the activation and the recolouring run before the checks.
                             Application.DoEvents()
                             Assert.Same(run.Editor("other.mdb"), run.Main.ActiveMdiChild)
                             ' The mark moves with the active file: item 1 turns orange and item 0
                             ' loses it.
                             Assert.Equal(Color.FromArgb(250, 150, 0), run.Main.tsPPForms.Items(1).BackColor)
                             Assert.NotEqual(Color.FromArgb(250, 150, 0), run.Main.tsPPForms.Items(0).BackColor)
                         End Sub)
    End Sub

End Class
