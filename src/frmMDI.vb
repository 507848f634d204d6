''' <summary>
''' Hosts the frmPP editor windows as MDI children and keeps the tsPPForms tool strip in step with
''' them, one button per open database file. At startup it takes a folder and a file name from the
''' command line and opens that default database if it exists. A trailing "mode*extra" argument can
''' then switch that editor to another show mode. The shared currTSB button holds the key of the
''' current file: Tag is the folder and ToolTipText is "File : name" plus a line feed and "Folder :
''' path". ToolStripSetCurrent must fill that key before the reset, find, add, highlight, rename or
''' delete helpers compare strip items with it, and GetOpenedFrmPP parses the same key back to find
''' the open child.
''' </summary>
Public Class frmMDI

    ''' <summary>
    ''' Index 1 is the folder and index 2 the database file name. Any element after index 2 is only
    ''' read at its last index, as the "mode*extra" argument.
    ''' </summary>
    Dim args() As String
    ''' <summary>
    ''' Never placed on the strip; it is a scratch holder rewritten by every ToolStripSetCurrent, so
    ''' strip buttons get copies of it rather than the object itself.
    ''' </summary>
    Dim currTSB As ToolStripButton  'Current ToolStripButton

    Private Sub UpdateDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateDatabaseToolStripMenuItem.Click
        CreateTable("LagnaHouse")
        CreateTable("LagnaHousePlanet")
    End Sub

    Private Sub frmMDI_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmMDI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' True whenever a debugger is attached; Load then uses built-in arguments instead of the real
    ''' command line.
    ''' </summary>
    Function RunningUnderIDE() As Boolean
        Return Debugger.IsAttached
    End Function

    Private Sub frmMDI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub frmMDI_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim ppName As String

        ' ReDim args(2) gives three elements with index 0 left Nothing, so Length is 3 and no
        ' show-mode argument is seen in this case.
        If RunningUnderIDE() Then
            ReDim args(2)
            args(1) = "c:\gdrive\renlaniaprojects\vbprojects\2025\develop\data\pp"
            args(2) = "pp.mdb"
        Else
            ' GetCommandLineArgs puts the executable path at index 0, so the user's folder and
            ' file arrive at indexes 1 and 2.
            args = Environment.GetCommandLineArgs()
        End If

        ' Fewer than three elements means the folder or file is missing; End stops the process
        ' before the window appears.
        If args.Length < 3 Then End

        ' The window fills the screen before the default file opens, so its editor fits it.
        Bounds = Screen.PrimaryScreen.WorkingArea

        'Are the files still available ?
        currTSB = New ToolStripButton()
        ' Dir returns the bare file name when the file exists and an empty string otherwise;
        ' lowercasing both sides makes the test case-insensitive. When the file is missing, no
        ' editor opens and the parent stays empty.
        If LCase(Dir(args(1) & "\" & args(2))) = LCase(args(2)) Then
            ' Handlers are added here only when no show mode above 0 follows. Otherwise
            ' OpenfrmPPForDefaultDB adds them, so they are attached once.
            OpenExistingPPForm(args(1), args(2), args.Length <= 3 OrElse CInt(Val(Trim(Split(args(args.Length - 1), "*")(0)))) <= 0)
            ' Example: args "folder", "pp.mdb", "3*abc". The text before the star is "3", and Val
            ' gives 3, so the call above passes False for addhandlers and
            ' OpenfrmPPForDefaultDB("3*abc") attaches them. With "0*abc" or "x", Val gives 0, so
            ' the handlers were already added and the later call stops at its mode check.
            If args.Length > 3 Then        'open directly the frmPP for the DefaultDB
                ' Only the last argument is used, trimmed; an all-blank argument skips the call.
                ppName = args(args.Length - 1).Trim
                If ppName <> "" Then OpenfrmPPForDefaultDB(ppName)
            End If
        End If

        InitArrays()
    End Sub
    ''' <summary>
    ''' Fills TableNames slots 1 to 9 with display names and leaves slot 0 empty, so index 0 stands
    ''' for no table.
    ''' </summary>
    Private Sub InitArrays()
        TableNames(0) = ""
        TableNames(1) = "House"
        TableNames(2) = "Planet"
        TableNames(3) = "Lagna"
        TableNames(4) = "House Lord"
        TableNames(5) = "Navamsa"
        TableNames(6) = "Aspects"
        TableNames(7) = "Vim. Dasa"
        TableNames(8) = "Yogas"
        TableNames(9) = "Transits"
    End Sub

    ''' <summary>
    ''' ppNameAndFolder may be a plain name or the two-line tooltip key. For the key, the first line
    ''' "File : pp.mdb" is split on ":" and the second piece is trimmed, giving "pp.mdb". A form
    ''' matches when its folder equals ppPath ignoring case and either its file name equals the
    ''' name, or its file name is empty and its caption equals the name, as happens for untitled
    ''' editors. Returns Nothing when no child matches.
    ''' </summary>
    Private Function GetOpenedFrmPP(ByVal ppPath As String, ByVal ppNameAndFolder As String) As frmPP
        Dim ppName As String
        If InStr(ppNameAndFolder, vbLf) > 0 Then
            ppName = ppNameAndFolder.Split(Chr(10))(0)
            ppName = Trim(ppName.Split(":")(1))
        Else
            ppName = ppNameAndFolder
        End If

        For Each ch As frmPP In Me.MdiChildren
            If TypeOf ch Is frmPP Then
                If StrComp(ch.CurrDBFilePath, ppPath, vbTextCompare) = 0 Then
                    If StrComp(ch.CurrDBFileName, ppName, vbTextCompare) = 0 Then
                        Return ch
                    Else
                        If ch.CurrDBFileName = "" Then
                            If StrComp(ch.Text(), ppName, vbTextCompare) = 0 Then
                                Return ch
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Opens ppTemp.mdb in the default folder. A Nothing result from GetDataTable is taken to mean
    ''' the AllinOne table is missing, and only then is it created. The SQL is shown first, and the
    ''' ExecuteCommand result is returned. When the table already exists, the function returns its
    ''' default False.
    ''' </summary>
    Private Function CreateTBAllInOneInTemp() As Boolean
        Dim ts As String                'temp string variable
        Dim dta As DataTierAccess       'DataTierAccess Class for Personal Predictions
        Dim dtX As DataTable            'temp DataTable, used to check if a table exists

        dta = New DataTierAccess(args(1), "ppTemp.mdb")
        dtX = dta.GetDataTable("SELECT * FROM AllinOne", False)
        If dtX Is Nothing Then
            ts = "CREATE TABLE [AllinOne] ([horoIndex] INTEGER, " _
                        & "[pageNum] INTEGER, [paraNum] INTEGER, [matter] MEMO, [pageID] INTEGER, [tableID] INTEGER ); "
            MsgBox(ts)
            If dta.ExecuteCommand(ts) Then CreateTBAllInOneInTemp = True Else CreateTBAllInOneInTemp = False
            dtX = Nothing
        Else
            MsgBox("TABLE IN TEMP ALREADY CREATED")
        End If
        dta = Nothing
    End Function

    Private Sub CreateTable(ByVal tbName As String)
        Dim ts As String                'temp string variable
        ts = ""
    End Sub

    Private Sub CreateNewAccessDBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateNewAccessDBToolStripMenuItem.Click

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub
    ''' <summary>
    ''' Picks a CREATE TABLE statement by comparing the lowercased name, while the bracketed table
    ''' name keeps the caller's casing. A name matching no Case leaves SQL as an empty string that
    ''' is still passed to ExecuteCommand. The result is a status message for display, not a
    ''' Boolean.
    ''' </summary>
    Private Function CreateTableIn2020DB(tbName As String, ByVal dbPath As String, ByVal dbName As String) As String
        Dim SQL As String           'temp string variable

        SQL = ""
        Select Case LCase(tbName)
            Case "onlypppages", "avtrpages"
                SQL = "CREATE TABLE [" & tbName & "] ( [srno] LONG, [horoIndex] LONG, " _
                & "[pageNum] INTEGER, [paraNum] INTEGER, [matter] MEMO );"
            Case "yppages"
                SQL = "CREATE TABLE [" & tbName & "] ( [srno] LONG, [horoIndex] LONG, " _
                    & "[year] INTEGER, [yearPageNum] INTEGER, [matter] MEMO, [bold] bit  );"
            Case "yogapages"
                SQL = "CREATE TABLE [" & tbName & "] ( [srno] LONG, [horoIndex] LONG, " _
                    & "[pageNum] INTEGER, [matter] MEMO, [bold] bit, [chartNum] INTEGER  );"
            Case "mndvpages"
                SQL = "CREATE TABLE [" & tbName & "] ( [srno] LONG, [mHoroIndex] LONG, " _
                    & "[fHoroIndex] LONG, [forNadi] BIT, [pageNum] INTEGER, [paraNum] INTEGER, " _
                    & "[matter] MEMO, [YAtBreaks] VARCHAR(200)  );"
            ' These four names share one schema, which adds a text houseNum column before matter.
            Case "numeropages", "gppages", _
                 "lkgppages", "lkgrpages"
                SQL = "CREATE TABLE [" & tbName & "] ( [srno] LONG, [horoIndex] LONG, " _
                    & "[pageNum] INTEGER, [paraNum] INTEGER, " _
                    & "[houseNum] VARCHAR(20), [matter] MEMO );"    '' 12 Mar 2013 Tue added   [houseNum] VARCHAR(20) 

            Case "advancedtransits"
                SQL = "CREATE TABLE [" & tbName & "] ( [trpl] INTEGER, [trparam] INTEGER, " _
                & "[trparampl] INTEGER, " _
                & "[trnak] INTEGER, [trhouse] INTEGER, [trdegreeOLD] SINGLE, [trdatetime] DateTime, " _
                & "[trparamcusp] INTEGER, [mahadasa] INTEGER, [antardasa] INTEGER, " _
                & "[prati_antardasa] INTEGER, [srno] LONG, [clsrno] LONG, [trDegree] VARCHAR(50), " _
                & "[retrograde] BIT  );" '' 16 Feb 2013 - added the fields [srno], [clsrno] and [trDegree]. OK
            Case "ddpanchang"
                SQL = "CREATE TABLE [" & tbName & "] ( [nameORvalue] VARCHAR(250), " _
                & "[sdt] DateTime, [edt] DateTime, [elID] LONG, [chID] LONG, [clientSRNO] LONG, [forYear] INTEGER  );"
            Case "generictransits"
                SQL = "CREATE TABLE [" & tbName & "] ( [planet] INTEGER, [degree] VARCHAR(9), " _
                & "[sdt] DateTime, [edt] DateTime, [retrograde] BIT  );"
            Case "multipageyearlytransits"
                'try with VARCHAR(10) instead of VARCHAR(40) 31 dec 2010 fri
                SQL = "CREATE TABLE [" & tbName & "] ( [planet] INTEGER, [degree] VARCHAR(10), " _
                & "[sdt] DateTime, [retrograde] BIT  );"

            Case "rasichanges"
                SQL = "CREATE TABLE [" & tbName & "] ( [srno] LONG, [horoIndex] LONG, " _
                & "[tranPlanet] INTEGER, [degree] VARCHAR(9), [house] INTEGER, [rasi] INTEGER, " _
                & "[sdt] DateTime, [edt] DateTime, [sdtRet] BIT, [edtRet] BIT, " _
                & "[maxRows] INTEGER, [pageNum] INTEGER, [dasaIndex] INTEGER  );"
            Case "sbcpages"
                SQL = "CREATE TABLE [" & tbName & "] ( [srno] LONG, " _
                & "[tranPlanet] INTEGER, [TranType] VARCHAR(3), " _
                & "[TranNum] VARCHAR(20), [sdt] DateTime, [edt] DateTime, " _
                & "[sdtRET] BIT, [edtRET] BIT, " _
                & "[HoroIndex] LONG, [pageNum] INTEGER, " _
                & "[TranSubType] VARCHAR(3), [birthPlanet] INTEGER, " _
                & "[TranSubNum] VARCHAR(20), [forYear] INTEGER  );" ' 15 Mar 2013 Fri
            Case "sonalpanchang"
                SQL = "CREATE TABLE [" & tbName & "] ( [elID] INTEGER, " _
                   & "[nam] VARCHAR(250), [fromDate] DateTime, [toDate] DateTime, " _
                   & "[totalCount] INTEGER, [thisSR] INTEGER, " _
                   & "[thisSDT] DateTime, [thisEDT] DateTime, " _
                   & "[id] LONG, [inRange] BIT, [wholeDate] BIT  );"
            Case "vediccalendar"
                SQL = "CREATE TABLE [" & tbName & "] ( [elIDpandetID] LONG, " _
                   & "[sdt] DateTime, [edt] DateTime, [customPanchang] BIT  );"

            Case "vitalpoints"
                SQL = "CREATE TABLE [" & tbName & "] ( [param_no] INTEGER, " _
                   & "[point_no] INTEGER, [longitude] VARCHAR(5), " _
                   & "[DateTime] DateTime, [withPlanet] INTEGER, [inHouse] INTEGER, " _
                   & "[mahadasa] INTEGER, [antardasa] INTEGER, [prati_antardasa] INTEGER, " _
                   & "[maha_antar_effect] VARCHAR(6), [antar_prati_effect] VARCHAR(6), " _
                   & "[srno] LONG, [clsrno] LONG, [retrograde] BIT  );"

            Case "planets_in_house"
                SQL = "CREATE TABLE [" & tbName & "] ( [house_no] INTEGER, " _
                   & "[planet_in] INTEGER, [definition] MEMO );"
            Case "delineation_of_planets"
                SQL = "CREATE TABLE [" & tbName & "] ( [ascendant] INTEGER, [house_no] INTEGER, " _
                   & "[planet_in] INTEGER, [definition] MEMO NULL );"
            Case "varshaphal"
                SQL = "CREATE TABLE [" & tbName & "] ( [planet_in] INTEGER, " _
                   & "[house_in] INTEGER, [definition] MEMO NULL );"
            Case "yogas"
                SQL = "CREATE TABLE [" & tbName & "] ( [yoga_no] INTEGER, " _
                   & "[yoganame] VARCHAR(100), [yogaprediction] MEMO, " _
                   & "[yogadefinition] MEMO );"

            Case "lagna_predictions"
                SQL = "CREATE TABLE [" & tbName & "] ( [ascendant] INTEGER, " _
                   & "[house_no] INTEGER, [definition] MEMO NULL );"
            Case "favourablepoints"
                SQL = "CREATE TABLE [" & tbName & "] ( [my_rasi] INTEGER, " _
                   & "[my_lagna] INTEGER, [fav_days] VARCHAR(100) NULL, " _
                   & "[fav_planets] VARCHAR(100) NULL, " _
                   & "[evil_planets] VARCHAR(100) NULL, " _
                   & "[friendly_ascendant] VARCHAR(100) NULL, " _
                   & "[fav_stone] VARCHAR(100) NULL, " _
                   & "[other_fav_stones] VARCHAR(100) NULL, " _
                   & "[lucky_stone] VARCHAR(100) NULL, " _
                   & "[god] VARCHAR(100) NULL, " _
                   & "[fav_metal] VARCHAR(100) NULL, " _
                   & "[fav_color] VARCHAR(100) NULL, " _
                   & "[direction] VARCHAR(100) NULL, " _
                   & "[time] VARCHAR(100) NULL, " _
                   & "[items] VARCHAR(100) NULL, " _
                   & "[cereals] VARCHAR(100) NULL, " _
                   & "[liquids] VARCHAR(100) NULL  );"
            Case "lkgeneralremedies"
                SQL = "CREATE TABLE [" & tbName & "] ( [heading] MEMO NULL, " _
                   & "[definition] MEMO NULL, " _
                   & "[type] VARCHAR(200) NULL  );"
            ' Both names get the same two-column layout keyed by house number.
            Case "lkhousepredictions", "lkhousequotes"
                SQL = "CREATE TABLE [" & tbName & "] ( [houseNum] INTEGER, " _
                   & "[definition] MEMO NULL  );"
            Case "lkplanetpredictions"
                SQL = "CREATE TABLE [" & tbName & "] ( [planet] INTEGER, " _
                   & "[inHouse] INTEGER, " _
                   & "[type] VARCHAR(100) NULL, " _
                   & "[definition] MEMO NULL  );"
            Case "mangaldosh"           'added 24 mar 2013 Sun
                SQL = "CREATE TABLE [" & tbName & "] ( [definition] MEMO NULL, " _
                   & "[id] VARCHAR(100) NULL, " _
                   & "[typ] VARCHAR(100) NULL  );"
        End Select

        Dim dta As DataTierAccess                'DataTierAccess Class for Personal Predictions
        ' A new data access object is made per call, on the given folder and file, independent of
        ' the default database in args.
        dta = New DataTierAccess(dbPath, dbName)

        If dta.ExecuteCommand(SQL) Then
            Return "CREATE SUCCESS for Table : " & tbName
        Else
            Return "CREATE FAILED for Table : " & tbName
        End If
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub mnuFileNew_Click(sender As Object, e As EventArgs) Handles mnuFileNew.Click
        'This will open an frmPP form with no db, copy and save dialog.
        OpenNewPPForm()
    End Sub

    ''' <summary>
    ''' Opens an editor with no database file in the default folder, captioned "Untitled - N".
    ''' GetLastUntitledCaption returns the highest N among open untitled editors, so with "Untitled
    ''' - 1" and "Untitled - 3" open the new one is "Untitled - 4".
    ''' </summary>
    Private Sub OpenNewPPForm()
        Dim ppForm As frmPP
        Dim i As Integer
        ppForm = New frmPP()

        ppForm.MdiParent = Me
        ppForm.CurrDBFilePath = args(1)
        ppForm.CurrDBFileName = ""
        ppForm.showMode = enumPPTables.HousePredictions
        ppForm.showParamsExtra = ""

        i = GetLastUntitledCaption()
        ' + binds tighter than &, so i + 1 is computed before the text is joined.
        ppForm.Text = "Untitled - " & i + 1

        ppForm.Show()
        ' The second call overwrites everything the first one set in currTSB; a form left
        ' untitled keeps its caption as its key, as frmPP_Activated reads it.
        ToolStripSetCurrent(args(1), ppForm.Text)
        ToolStripSetCurrent(args(1), If(ppForm.CurrDBFileName = "", ppForm.Text, ppForm.CurrDBFileName))
        ToolStripResetAll()
        If Not ToolStripFindCurrent() Then
            ToolStripAddCurrent()
        End If
        ' Runs after a new or found button is highlighted; handlers are attached every time here,
        ' since a new untitled form never goes through OpenfrmPPForDefaultDB.
        ToolStripHighlightCurrent()
        ppForm.AddEventHandlers()
    End Sub
    ''' <summary>
    ''' Reuses an already open editor for the same folder and file, so a file never gets a second
    ''' window from this path. The initial HousePredictions mode and empty extra are set only on a
    ''' newly created form, and a reused form keeps its state.
    ''' </summary>
    Private Sub OpenExistingPPForm(ByVal ppfilepath As String, ByVal ppfilename As String, ByVal addhandlers As Boolean)
        Dim ppForm As frmPP

        ppForm = GetOpenedFrmPP(ppfilepath, ppfilename)
        If ppForm Is Nothing Then
            ppForm = New frmPP()
            ppForm.MdiParent = Me
            ppForm.CurrDBFilePath = ppfilepath
            ppForm.CurrDBFileName = ppfilename
            ppForm.showMode = enumPPTables.HousePredictions
            ppForm.showParamsExtra = ""

        End If
        ppForm.Show()
        ' Activate brings a reused editor to the front; Show alone would leave it behind others.
        ppForm.Activate()
        ToolStripSetCurrent(ppfilepath, ppfilename)
        ToolStripResetAll()             'reset background color
        ' The find check prevents a second button for a file that already has one.
        If Not ToolStripFindCurrent() Then   'If current PPFile not already added then
            ToolStripAddCurrent()       'add current PPFile
        End If
        ToolStripHighlightCurrent()          'highlight current PPFile
        ' addhandlers is False only from Load when a positive show mode follows, because
        ' OpenfrmPPForDefaultDB attaches them itself.
        If addhandlers Then ppForm.AddEventHandlers() 'if files exist already, then we are opening just this 1 mdi child only

    End Sub

    Private Sub ActivatePPFormToolButton(ByVal ppfilepath As String, ByVal ppfilename As String)
        Dim TStb As New ToolStripButton

        TStb.Text = ppfilename
        TStb.Tag = ppfilepath
        If Not tsPPForms.Items.Contains(TStb) Then tsPPForms.Items.Add(TStb)
        TStb.Select()

    End Sub
    Private Sub HighlightPPFormToolButton(ByVal ppfilepath As String, ByVal ppfilename As String)
        Dim TS As ToolStripItem  'To enumarate the Items of TS tsPPForms
        Dim res As Boolean
        For Each TS In tsPPForms.Items
            res = TS.Text = ppfilename And TS.Tag = ppfilepath
            If res Then
                TS.ForeColor = Color.DarkGreen
            Else
                TS.ForeColor = Color.Black
            End If
        Next
    End Sub
    ''' <summary>
    ''' The dialog starts in the default folder. Only a file containing a table named AllinOne,
    ''' compared case-insensitively, is opened. For any other file a message is shown and the dialog
    ''' reopens through the label. Cancelling leaves FileName empty and ends the handler.
    ''' </summary>
    Private Sub mnuFileOpen_Click(sender As Object, e As EventArgs) Handles mnuFileOpen.Click
        Dim ppFileName As String       'To get the Selected File Name
        Dim ppFilePath As String        'To get the Selected ppFolder

        Dim was2020DB As Boolean        'is 2020DB (PP) file ?

        Dim dta As DataTierAccess             'DataTierAccess Class for Personal Predictions

        With cmdOpen

zzOpenFile:
            .InitialDirectory = args(1)
            .FileName = ""
            .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
            .ShowDialog()

            If .FileName <> "" Then
                ' The folder is the full path up to the selected name, without a trailing
                ' separator. "c:\data\pp\pp.mdb" gives "c:\data\pp".
                ppFilePath = Trim(Strings.Left(.FileName, InStr(.FileName, .SafeFileName) - 1))
                If Strings.Right(ppFilePath, 1) = IO.Path.DirectorySeparatorChar Then
                    ppFilePath = Strings.Left(ppFilePath, Len(ppFilePath) - 1)
                End If

                ppFileName = .SafeFileName      'To Get the Selected ppFile Name without Folder 

                dta = New DataTierAccess(ppFilePath, ppFileName)
                ' The table list is taken from the chosen file itself, so the check needs the file
                ' to open as a database.
                Dim AllTables() As String = dta.GetAllTableNames()

                For i As Integer = 0 To AllTables.Length - 1
                    If LCase(AllTables(i)) = "allinone" Then
                        was2020DB = True
                        Exit For
                    End If
                Next i

                If was2020DB Then
                    OpenExistingPPForm(ppFilePath, ppFileName, True)
                Else
                    MsgBox("Invalid Database File !")
                    GoTo zzOpenFile
                End If

                dta = Nothing
            End If
        End With
    End Sub

    ''' <summary>
    ''' The argument is "mode*extra". Val on the trimmed first part becomes the enum, and a mode of
    ''' 0 or below does nothing. Example: "7*12" gives mode 7 and extra "12". "7*12*3" has three
    ''' parts, so extra stays empty. Only the editor for the default folder and file is changed.
    ''' </summary>
    Sub OpenfrmPPForDefaultDB(ByVal StarSeparatedExtra As String)
        Dim ppf1 As frmPP           'To compare with frmPP for DefaultDB
        Dim arrs() As String
        Dim showMode As enumPPTables

        arrs = Split(StarSeparatedExtra, "*")
        showMode = Val(Trim(arrs(0)))
        If showMode > 0 Then
            'Search for DefaultDB frmPP form
            ppf1 = GetOpenedFrmPP(args(1), args(2))
            If ppf1 IsNot Nothing Then
                ppf1.showMode = showMode
                ppf1.showParamsExtra = ""
                If arrs.Length = 2 Then ppf1.showParamsExtra = Trim(arrs(1))
                ppf1.MdiParent = Me
                ' A form whose handle already exists has finished its first load, so its arrays,
                ' controls and contents are rebuilt explicitly for the new mode. Otherwise only
                ' the properties are set before Show.
                If ppf1.IsHandleCreated Then
                    ppf1.PopulateArraysAndControls()
                    ppf1.LoadByShowMode()
                    If arrs.Length = 2 Then ppf1.LoadByParamsExtra()
                End If
                ppf1.Show()
                ' Handlers are attached here unconditionally once the default editor is found,
                ' matching the False that Load passed to OpenExistingPPForm.
                ppf1.AddEventHandlers()
            End If

        End If

    End Sub

    ''' <summary>
    ''' ToolTipText first holds the bare name so Text can take the part before the first dot:
    ''' "pp.mdb" gives "pp", "Untitled - 2" stays whole. It is then replaced by the two-line key
    ''' that GetOpenedFrmPP and SaveMDBAs split back into the name.
    ''' </summary>
    Private Sub ToolStripSetCurrent(ByVal ppfilepath As String, ByVal ppfilename As String)
        currTSB.ToolTipText = ppfilename  '("ppfilename") = CurrDBFileName
        currTSB.Tag = ppfilepath          '("ppfilepath") = CurrDBFilePath

        currTSB.Text = Split(currTSB.ToolTipText, ".")(0)

        currTSB.ToolTipText = "File : " & ppfilename & vbLf & _
                              "Folder : " & ppfilepath
    End Sub

    ''' <summary>
    ''' Every strip item is cast to ToolStripButton, which holds because ToolStripAddCurrent adds
    ''' only buttons.
    ''' </summary>
    Private Sub ToolStripResetAll()
        Dim TS As ToolStripButton  'To enumarate the Items of TS tsPPForms
        For Each TS In tsPPForms.Items
            TS.ForeColor = Color.Black
            TS.BackColor = tsPPForms.BackColor
        Next
    End Sub

    ''' <summary>
    ''' Only the first button whose tooltip and folder match the current key, ignoring case, gets
    ''' the orange background; callers clear the others first with ToolStripResetAll.
    ''' </summary>
    Private Sub ToolStripHighlightCurrent()
        Dim TS As ToolStripButton  'To enumarate the Items of TS tsPPForms
        For Each TS In tsPPForms.Items
            If LCase(TS.ToolTipText) = LCase(currTSB.ToolTipText) _
                   And LCase(TS.Tag) = LCase(currTSB.Tag) Then
                TS.BackColor = Color.FromArgb(250, 150, 0)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same case-insensitive key match as the highlight, so a file differing only in
    ''' letter case counts as already present.
    ''' </summary>
    Private Function ToolStripFindCurrent() As Boolean
        Dim TS As ToolStripItem  'To enumarate the Items of TS tsPPForms
        For Each TS In tsPPForms.Items
            If LCase(TS.ToolTipText) = LCase(currTSB.ToolTipText) _
                   And LCase(TS.Tag) = LCase(currTSB.Tag) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Exit For right after Remove is needed, because continuing a For Each over a collection just
    ''' changed would throw.
    ''' </summary>
    Sub ToolStripDeleteCurrent()
        Dim TS As ToolStripItem  'To enumarate the Items of TS tsPPForms
        For Each TS In tsPPForms.Items
            If LCase(TS.ToolTipText) = LCase(currTSB.ToolTipText) _
                   And LCase(TS.Tag) = LCase(currTSB.Tag) Then
                tsPPForms.Items.Remove(TS)
                Exit For
            End If
        Next
        ' Ends the application when the last MDI child closes.
        ExitIfLastPPForm()
    End Sub

    ''' <summary>
    ''' A copy is added because currTSB is overwritten by the next ToolStripSetCurrent, so each
    ''' button keeps its own key.
    ''' </summary>
    Private Sub ToolStripAddCurrent()
        Dim TSB As New ToolStripButton
        TSB.Text = currTSB.Text
        TSB.Tag = currTSB.Tag
        TSB.ToolTipText = currTSB.ToolTipText
        tsPPForms.Items.Add(TSB)

        ' The lambda captures this TSB, so a right-click opens Explorer on that button's own
        ' folder, not the current one.
        AddHandler TSB.MouseDown, Sub(sender As Object, e As System.Windows.Forms.MouseEventArgs)
                                      If e.Button = Windows.Forms.MouseButtons.Right Then
                                          System.Diagnostics.Process.Start("explorer.exe", _
                                                                           String.Format("/n, /e, {0}", TSB.Tag))
                                      End If
                                  End Sub

    End Sub

    ''' <summary>
    ''' currTSB must still hold the old key when this is called. The matching button is found first,
    ''' then currTSB is rebuilt from the new path and name and copied onto it, so both carry the new
    ''' key afterwards.
    ''' </summary>
    Public Sub ToolStripRenameCurrent(ByVal newfilepath As String, ByVal newfilename As String)
        Dim TS As ToolStripItem     'To enumarate the Items of TS tsPPForms
        For Each TS In tsPPForms.Items
            If LCase(TS.ToolTipText) = LCase(currTSB.ToolTipText) _
                   And LCase(TS.Tag) = LCase(currTSB.Tag) Then
                ToolStripSetCurrent(newfilepath, newfilename)
                TS.Text = currTSB.Text
                TS.Tag = currTSB.Tag
                TS.ToolTipText = currTSB.ToolTipText
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Highlights without adding; if no button matches the key, every button ends up unhighlighted.
    ''' </summary>
    Public Sub ActivateToolButton(ByVal ppPath As String, ByVal ppName As String)
        ToolStripSetCurrent(ppPath, ppName)
        ToolStripResetAll()             'reset background color
        ToolStripHighlightCurrent()
    End Sub


    Friend Sub frmMDI_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        ' Mono raises this, but not the Activated of the editor brought to the front.
        If TypeOf ActiveMdiChild Is frmPP Then CType(ActiveMdiChild, frmPP).frmPP_Activated(sender, e)
    End Sub

    Private Sub mnuWindow_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnuWindow.DropDownItemClicked
        ' Mono's Window list only brings the chosen editor forward, after this event; queued, the call marks it current.
        BeginInvoke(New MethodInvoker(Sub() frmMDI_MdiChildActivate(sender, e)))
    End Sub

    Private Sub tsPPForms_Click(sender As Object, e As EventArgs) Handles tsPPForms.Click

    End Sub

    ''' <summary>
    ''' The button's Tag and two-line tooltip are passed to GetOpenedFrmPP, which parses the file
    ''' name back out. Activate then raises MdiChildActivate, which makes that editor current.
    ''' </summary>
    Private Sub tsPPForms_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsPPForms.ItemClicked
        Dim TSB As ToolStripButton
        Dim mdiPP As frmPP

        TSB = TryCast(e.ClickedItem, ToolStripButton)
        mdiPP = GetOpenedFrmPP(TSB.Tag, TSB.ToolTipText)
        If mdiPP IsNot Nothing Then mdiPP.Activate()
    End Sub

    ''' <summary>
    ''' The text after the first "-" is trimmed and converted to Integer by assignment: "Untitled -
    ''' 3" gives 3. With no untitled editors open, the function returns 0.
    ''' </summary>
    Private Function GetLastUntitledCaption() As Integer
        Dim i As Integer
        Dim maxi As Integer = 0
        For Each ch As frmPP In Me.MdiChildren
            If TypeOf ch Is frmPP Then
                If InStr(ch.Text, "Untitled") > 0 Then
                    If InStr(ch.Text, " - ") > 0 Then
                        i = Trim(Split(ch.Text, "-")(1))
                        If i > maxi Then maxi = i
                    End If
                End If
            End If
        Next
        Return maxi
    End Function


    ''' <summary>
    ''' Acts on the editor matching the current key, and saves only when that editor's cmdSave is
    ''' enabled.
    ''' </summary>
    Private Sub mnuFileSave_Click(sender As Object, e As EventArgs) Handles mnuFileSave.Click
        Dim ppForm As frmPP


        ppForm = GetOpenedFrmPP(currTSB.Tag, currTSB.ToolTipText)
        If ppForm IsNot Nothing Then
            If ppForm.cmdSave.Enabled Then ppForm.SaveCurrentRecord()
        End If
    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising the forms' closing events.
    ''' </summary>
    Private Sub mnuFileExit_Click(sender As Object, e As EventArgs) Handles mnuFileExit.Click
        End
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Proceeds only while an open editor matches the current key.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(sender As Object, e As EventArgs) Handles mnuFileSaveAs.Click
        Dim ppForm As frmPP

        ppForm = GetOpenedFrmPP(currTSB.Tag, currTSB.ToolTipText)
        If ppForm IsNot Nothing Then
            SaveMDBAs(currTSB.Tag, currTSB.ToolTipText)
        End If
    End Sub

    ''' <summary>
    ''' Takes the file name out of the two-line key the same way GetOpenedFrmPP does. The user is
    ''' prompted until a name passes FileNameHasUnwantedCharacters and no such .mdb exists yet, with
    ''' rejected names prefilled for editing. An empty answer or Cancel returns with nothing copied.
    ''' The copy always goes to the default folder args(1), whatever the source folder: "client2"
    ''' copies the source to args(1)\client2.mdb.
    ''' </summary>
    Private Sub SaveMDBAs(ByVal SaveThisFilePath As String, ByVal SaveThisFileNameAndFolder As String)
        Dim newDBName As String = ""
        Dim newDBNameExt As String = ""
        Dim defaultDBName As String = ""
        Dim modalText As String = ""
        Dim modalTitle As String = ""
        Dim SaveThisFileName As String = ""
        If InStr(SaveThisFileNameAndFolder, vbLf) > 0 Then
            SaveThisFileName = SaveThisFileNameAndFolder.Split(Chr(10))(0)
            SaveThisFileName = Trim(SaveThisFileName.Split(":")(1))
        Else
            SaveThisFileName = SaveThisFileNameAndFolder
        End If

        Dim savethisPath As String = args(1)
        modalText = "Provide a new database name without any extension : "
        modalText &= vbCrLf & "( it should not have any punctuation marks like : " _
                    & vbCrLf & ", . ? ! % * : ; space " & vbCrLf & "etc )"
        defaultDBName = ""
        modalTitle = "Save " & SaveThisFileName & " as ..."
        Do
            newDBName = InputBox(modalText, modalTitle, defaultDBName)
            newDBName = Trim(newDBName)
            If newDBName <> "" Then
                If FileNameHasUnwantedCharacters(newDBName) Then
                    defaultDBName = newDBName
                    Continue Do
                Else
                    ' Dir$ returns the name when the file exists, so any non-empty result means
                    ' the name is taken.
                    If Dir$(savethisPath & "\" & newDBName & ".mdb") <> "" Then
                        MsgBox("This file is already created, please change the name !")
                        defaultDBName = newDBName
                        Continue Do
                    Else
                        Exit Do
                    End If
                End If
            Else
                Return
            End If
        Loop

        newDBNameExt = newDBName & ".mdb"
        FileCopy(SaveThisFilePath & "\" & SaveThisFileName, savethisPath & "\" & newDBNameExt)

        ' The created file is confirmed before offering to open it; the comparison is
        ' case-sensitive against the name just built.
        If Dir$(savethisPath & "\" & newDBNameExt) = newDBNameExt Then
            If MsgBox("The database got created as : " & vbCrLf & savethisPath & "\" & newDBNameExt & vbCrLf & vbCrLf & "Open this File ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                'Open this DB
                OpenExistingPPForm(savethisPath, newDBNameExt, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Type.GetType("Mono.Runtime") is Nothing on .NET, choosing a count of 1, and a type under
    ''' Mono, choosing 0. Either way a match means the closing editor is the last one, and clicking
    ''' Exit then ends the process.
    ''' </summary>
    Private Sub ExitIfLastPPForm()
        ' Runs while an editor closes: .NET still counts it among the children, Mono no longer does.
        If Me.MdiChildren.Length = If(Type.GetType("Mono.Runtime") Is Nothing, 1, 0) Then mnuFileExit.PerformClick()
    End Sub

End Class
