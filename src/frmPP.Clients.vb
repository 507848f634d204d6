' Fills in missing prediction rows for a client's chart combinations and drives the client side of
' the form: a combo of client folders, a picture box that cycles through each client's chart
' images, and grid filters that hide or shade rows. Choosing a client shows an image, passes the
' client folder to AddClientDataForAllTables, reloads the grid and reapplies the filter picked by
' chkClientOnly. The grid filters share the arrays hiddenBands and boldBands, whose useful entries
' start at index 1. The image code finds its place in instantJPGs through the name string stored
' in picClient.Image.Tag.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Reflection

Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

#Region "CHECK and CORRECT DATA"
    ''' <summary>
    ''' For each comma-separated key in cltbdata, from index 1 on, counts the rows of this table ID
    ''' that already hold the combination, and inserts one AllInOne row with the other columns at 0
    ''' when the count is 0. A count above 1 is only reported, never removed. For example, with
    ''' LagnaPredictions the key "3,5,7,2" gives lagna 3, planet 5, house 7 and rasi 2, and a
    ''' missing row is inserted with those four values. Val turns a non-numeric field into 0, and On
    ''' Error Resume Next keeps the loop going past a failing statement.
    ''' </summary>
    Private Sub AddMissingClientRecordsInDB(ByVal tbID As enumPPTables, ByRef cltbdata() As String)
        ' the table ID must be enterd before calling the function
        On Error Resume Next
        ' With no objDT there is nothing to query or insert into, so the method returns before
        ' opening anything.
        If objDT Is Nothing Then Exit Sub

        Dim readDt As DataTable
        Dim SQL As String = ""
        Dim lh As Integer, H As Integer, R As Integer
        Dim PL As Integer
        Dim sSQL As String
        Dim nL As Integer, nH As Integer, nR As Integer, nN As Integer
        Dim hl As Integer, hh As Integer, hr As Integer, hn As Integer
        Dim cntr As Integer

        Dim tlbl As String = lblMissingRecords.Text
        SQL = ""
        'update my data
        objDT.OpenConnection()
        ' Index 0 is never read, so a caller's keys must start at slot 1.
        For I As Integer = 1 To cltbdata.Length - 1
            ' A blank client key leaves its slot Nothing, and there is nothing to add for it.
            If cltbdata(I) Is Nothing Then Continue For
            With cltbdata(I)
                Select Case tbID
                    ' House rows are "house,rasi"; for example "4,9" gives H = 4 and R = 9.
                    Case enumPPTables.HousePredictions : H = Val(Split(cltbdata(I), ",")(0)) : R = Val(Split(cltbdata(I), ",")(1))
                        SQL = "SELECT Count(id) FROM " & Me.SelectedTBName & " WHERE tableID=" & Val(tbID) & " AND house=" & H & " AND rasi=" & R
                        readDt = objDT.GetDataTable(SQL, True)
                        ' The counter is reset for each key; when the query gives no table, the
                        ' key is skipped with neither an insert nor a warning.
                        cntr = 0
                        If Not readDt Is Nothing Then
                            cntr = Val(readDt.Rows(0)(0).ToString)
                            If cntr = 0 Then
                                ' insert record read from charttong into dynatable, so that user can update predictiion for this combination
                                SQL = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) " & _
                                           "VALUES(1, 0, 0, 0, 0, " & H & ", " & R & ", 0)"
                                objDT.ExecuteCommand(SQL, True, True)
                            Else
                                ' The message carries the count query, so the duplicated
                                ' combination can be found from it.
                                If cntr > 1 Then MsgBox("More than 1 record found for : " & SQL)
                            End If
                        End If
                        ' Cleared so a later key cannot read a table left over from an earlier
                        ' query.
                        readDt = Nothing
                    ' Planet rows are "planet,house,rasi".
                    Case enumPPTables.PlanetPredictions : PL = Val(Split(cltbdata(I), ",")(0)) : H = Val(Split(cltbdata(I), ",")(1))
                        R = Val(Split(cltbdata(I), ",")(2))
                        SQL = "SELECT Count(id) FROM " & Me.SelectedTBName & " WHERE tableID=" & Val(tbID) & " AND planet=" & _
                                PL & " AND house=" & H & " AND rasi=" & R
                        readDt = objDT.GetDataTable(SQL, True)
                        cntr = 0
                        If Not readDt Is Nothing Then
                            cntr = Val(readDt.Rows(0)(0).ToString)
                            If cntr = 0 Then
                                SQL = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) " & _
                                           "VALUES(" & Val(tbID) & ", " & PL & ", 0, 0, 0, " & H & ", " & R & ", 0)"
                                objDT.ExecuteCommand(SQL, True, True)
                            Else
                                If cntr > 1 Then MsgBox("More than 1 record found for : " & SQL)
                            End If
                        End If
                        readDt = Nothing
                    ' Lagna rows are "lagna,planet,house,rasi", and the lagna value goes into the
                    ' lagna column of the insert.
                    Case enumPPTables.LagnaPredictions : lh = Val(Split(cltbdata(I), ",")(0)) : PL = Val(Split(cltbdata(I), ",")(1))
                        H = Val(Split(cltbdata(I), ",")(2)) : R = Val(Split(cltbdata(I), ",")(3))
                        SQL = "SELECT Count(id) FROM " & Me.SelectedTBName & " WHERE tableID=" & Val(tbID) & " AND lagna=" & _
                            lh & " AND planet=" & PL & " AND house=" & H & " AND rasi=" & R
                        readDt = objDT.GetDataTable(SQL, True)
                        cntr = 0
                        If Not readDt Is Nothing Then
                            cntr = Val(readDt.Rows(0)(0).ToString)
                            If cntr = 0 Then
                                SQL = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) " & _
                                            "VALUES(" & Val(tbID) & ", " & PL & ", " & lh & ", 0, 0, " & H & ", " & _
                                            R & ", 0)"
                                objDT.ExecuteCommand(SQL, True, True)
                            Else
                                If cntr > 1 Then MsgBox("More than 1 record found for : " & SQL)
                            End If
                        End If
                        readDt = Nothing
                    ' Lagnesha rows are "lordofhouse,planet,house,rasi".
                    Case enumPPTables.LagneshaPredictions : nL = Val(Split(cltbdata(I), ",")(0)) : PL = Val(Split(cltbdata(I), ",")(1))
                        H = Val(Split(cltbdata(I), ",")(2)) : R = Val(Split(cltbdata(I), ",")(3))
                        SQL = "SELECT Count(id) FROM " & Me.SelectedTBName & " WHERE tableID=" & Val(tbID) & " AND lordofhouse=" & _
                            nL & " AND planet=" & PL & " AND house=" & H & " AND rasi=" & R
                        readDt = objDT.GetDataTable(SQL, True)
                        cntr = 0
                        If Not readDt Is Nothing Then
                            cntr = Val(readDt.Rows(0)(0).ToString)
                            If cntr = 0 Then
                                SQL = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) " & _
                                            "VALUES(" & Val(tbID) & ", " & PL & ", 0," & nL & ", 0, " & H & ", " & _
                                            R & ", 0)"
                                objDT.ExecuteCommand(SQL, True, True)
                            Else
                                If cntr > 1 Then MsgBox("More than 1 record found for : " & SQL)
                            End If
                        End If
                        readDt = Nothing
                    ' Navamsa rows are "navamsa,planet,house,rasi"; the navamsa value is both
                    ' checked and inserted.
                    Case enumPPTables.NavamsaPredictions : nN = Val(Split(cltbdata(I), ",")(0)) : PL = Val(Split(cltbdata(I), ",")(1))
                        H = Val(Split(cltbdata(I), ",")(2)) : R = Val(Split(cltbdata(I), ",")(3))
                        SQL = "SELECT Count(id) FROM " & Me.SelectedTBName & " WHERE tableID=" & Val(tbID) & " AND navamsa=" & _
                            nN & " AND planet=" & PL & " AND house=" & H & " AND rasi=" & R
                        readDt = objDT.GetDataTable(SQL, True)
                        cntr = 0
                        If Not readDt Is Nothing Then
                            cntr = Val(readDt.Rows(0)(0).ToString)
                            If cntr = 0 Then
                                SQL = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) " & _
                                            "VALUES(" & Val(tbID) & ", " & PL & ", 0, 0, " & nN & "," & H & ", " & _
                                            R & ", 0)"
                                objDT.ExecuteCommand(SQL, True, True)
                            Else
                                If cntr > 1 Then MsgBox("More than 1 record found for : " & SQL)
                            End If
                        End If
                        readDt = Nothing
                    ' Panchang rows are "planet,lagna", and house and rasi are inserted as 0.
                    ' Only planet and lagna take part in the duplicate check.
                    Case enumPPTables.PanchangPredictions : PL = Val(Split(cltbdata(I), ",")(0)) : hl = Val(Split(cltbdata(I), ",")(1))
                        SQL = "SELECT Count(id) FROM " & Me.SelectedTBName & " WHERE tableID=" & Val(tbID) & " AND planet=" & PL & " AND lagna=" & _
                            hl
                        readDt = objDT.GetDataTable(SQL, True)
                        cntr = 0
                        If Not readDt Is Nothing Then
                            cntr = Val(readDt.Rows(0)(0).ToString)
                            If cntr = 0 Then
                                SQL = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) " & _
                                       "VALUES(" & Val(tbID) & ", " & PL & ", " & hl & ", 0, 0, 0, 0, 0)"
                                objDT.ExecuteCommand(SQL, True, True)
                            Else
                                If cntr > 1 Then MsgBox("More than 1 record found for : " & SQL)
                            End If
                        End If
                        readDt = Nothing
                End Select
            End With
        Next
        ' Closes the connection that was opened before the loop.
        objDT.CloseConnection2()
    End Sub

    ''' <summary>
    ''' The label text serves as a toggle. Text containing "Insert" clears
    ''' StopInsertingMissingRecords and starts inserting for the current table, and any other text
    ''' sets the flag to True.
    ''' </summary>
    Private Sub lblMissingRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMissingRecords.Click
        If InStr(lblMissingRecords.Text, "Insert") > 0 Then
            StopInsertingMissingRecords = False
            AddMissingBlankRecordsInDB(Me.CurrTbName)
        Else
            StopInsertingMissingRecords = True
        End If
    End Sub

#End Region

    Private Sub pnlBott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlBott.Click
        ShowOnlyClientRecords()
    End Sub

    ''' <summary>
    ''' Hides every grid row whose index is listed in hiddenBands and paints the client rows in
    ''' boldBands white from column 1 on, leaving column 0 as it was. Each array is used only when
    ''' it holds more than its unused slot 0.
    ''' </summary>
    Private Sub ShowOnlyClientRecords()
        Dim dgv As DataGridViewBand
        Dim cnt As Integer
        Dim row2 As Integer, col2 As Integer
        Dim dgvCount As Integer
        If Not hiddenBands Is Nothing Then
            If hiddenBands.Length > 1 Then
                ' Mono will not hide the row at the binding's position, whatever the current cell:
                ' the position moves to a client row first, and with none that one row stays shown.
                On Error Resume Next
                If boldBands.Length > 1 Then dg1.BindingContext(dg1.DataSource).Position = boldBands(1)
                For cnt = 1 To hiddenBands.Length - 1
                    ' A DataGridView row that holds the current cell cannot be hidden, so the
                    ' current cell is cleared before each row is hidden.
                    dg1.CurrentCell = Nothing
                    dgv = dg1.Rows(hiddenBands(cnt))
                    dgv.Visible = False
                Next
            End If
        End If
        If Not boldBands Is Nothing Then
            If boldBands.Length > 1 Then
                ' The column count is read from row 0, which assumes every row has the same number
                ' of cells.
                dgvCount = dg1.Rows(0).Cells.Count
                For row2 = 1 To boldBands.Length - 1
                    For col2 = 1 To dgvCount - 1
                        dg1.Rows(boldBands(row2)).Cells(col2).Style.BackColor = Color.White
                    Next
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Undoes ShowOnlyClientRecords: every row in hiddenBands is shown again and the client rows
    ''' are shaded gray (200,200,200) so they stand out among all rows.
    ''' </summary>
    Private Sub ShowAllAndHighlightClientRecords()
        Dim dgv As DataGridViewBand
        Dim cnt As Integer
        Dim row2 As Integer, col2 As Integer
        Dim dgvCount As Integer
        If Not hiddenBands Is Nothing Then
            If hiddenBands.Length > 1 Then
                For cnt = 1 To hiddenBands.Length - 1
                    dg1.CurrentCell = Nothing
                    dgv = dg1.Rows(hiddenBands(cnt))
                    dgv.Visible = True
                Next
            End If
        End If
        If Not boldBands Is Nothing Then
            If boldBands.Length > 1 Then
                dgvCount = dg1.Rows(0).Cells.Count
                For row2 = 1 To boldBands.Length - 1
                    For col2 = 1 To dgvCount - 1
                        dg1.Rows(boldBands(row2)).Cells(col2).Style.BackColor = Color.FromArgb(200, 200, 200)
                    Next
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the grid in step with chkClientOnly. It is called after each grid reload, because a
    ''' reload does not keep the earlier hiding and coloring.
    ''' </summary>
    Private Sub ApplyShowFilters()
        If chkClientOnly.Checked Then
            ShowOnlyClientRecords()
        Else
            ShowAllAndHighlightClientRecords()
        End If
    End Sub

    ''' <summary>
    ''' Picks the chart image matching the current table: Navamsa shows navam, Panchang shows
    ''' spasht, Vim. Dasa shows vim, and anything else shows lagna. Nothing changes until a
    ''' client is selected and an image is already shown.
    ''' </summary>
    Private Sub ShowRelatedTableOrChart()
        'enable the client only charts and tables
        Dim cltable As String
        Dim ndx As Integer
        If cmbClients.SelectedItem Is Nothing Then Exit Sub
        If picClient.Image Is Nothing Then Exit Sub
        cltable = "lagna"
        Select Case Me.CurrTbName
            Case enumPPTables.NavamsaPredictions : cltable = "navam"
            Case enumPPTables.PanchangPredictions : cltable = "spasht"
            Case enumPPTables.VimDasaPredictions : cltable = "vim"
            Case Else : cltable = "lagna"
        End Select
        ' An image already tagged with the wanted name is not reloaded.
        If cltable = picClient.Image.Tag Then
            Exit Sub
        End If
        ndx = Array.IndexOf(instantJPGs, cltable)
        If ndx > UBound(instantJPGs) Then Exit Sub
        ' IndexOf gives -1 when the name is not in instantJPGs, and then nothing is shown.
        If ndx < 0 Then Exit Sub
        InstantDisplay(ndx)

    End Sub

    Private Sub chkClientOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClientOnly.CheckedChanged
        ApplyShowFilters()
    End Sub
    ''' <summary>
    ''' Hides every second row from index 2 on; with 7 rows it hides rows 2, 4 and 6 and leaves rows
    ''' 0, 1, 3 and 5.
    ''' </summary>
    Private Sub Filter2_NR()
        Dim dgv As DataGridViewBand
        Dim cnt As Integer
        For cnt = 2 To dg1.Rows.Count - 1 Step 2
            dg1.CurrentCell = Nothing
            dgv = dg1.Rows(cnt)
            dgv.Visible = False
        Next
    End Sub

    ''' <summary>
    ''' When checked, vs2 moves to 60% of the client width, so a width of 1000 puts it at 600. When
    ''' unchecked, it goes to the right edge only if chkImport is also unchecked, and the layout is
    ''' then redone in both cases.
    ''' </summary>
    Private Sub chkClients_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClients.CheckedChanged
        If chkClients.Checked = True Then
            chkClients.Text = " "
            vs2.Left = Me.ClientSize.Width * 0.6
        Else
            chkClients.Text = " "
            If chkImport.Checked = False Then
                vs2.Left = Me.ClientSize.Width - vs2.Width
            End If
        End If
        ResizeControlsDueToSplit2(True, True)
    End Sub

    ''' <summary>
    ''' The image is shown first, and DoEvents lets it paint before the client data is added. The
    ''' grid is then reloaded for the current table, and the filters are reapplied last because the
    ''' reload brings all rows back. The placeholder "-" item carries 0 as its data.
    ''' </summary>
    Private Sub cmbClients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClients.SelectedIndexChanged
        Dim clFN As String
        clFN = cmbClients.SelectedItem.itemdata
        Me.Cursor = Cursors.WaitCursor
        InstantDisplay()
        Application.DoEvents()
        AddClientDataForAllTables(clFN)
        FetchSavedRecordsInDataGrid(CurrTbName)
        ApplyShowFilters()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each click moves to the next name in instantJPGs and wraps to 0 after the last one. With
    ''' four names and a tag at index 3, the next index is 4, which is past UBound 3, so index 0 is
    ''' shown. A missing image, or a tag not found, also starts at 0. With no client chosen, focus
    ''' moves to the combo instead.
    ''' </summary>
    Private Sub picClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClient.Click
        Dim ndx As Integer
        If cmbClients.SelectedItem Is Nothing Then
            cmbClients.Focus()
            Exit Sub
        End If
        If picClient.Image Is Nothing Then
            ndx = 0
        Else
            ndx = Array.IndexOf(instantJPGs, picClient.Image.Tag)
            ndx = ndx + 1
            If ndx > UBound(instantJPGs) Then ndx = 0
        End If
        InstantDisplay(ndx)

    End Sub

    ''' <summary>
    ''' An atI of -1 means keep the current image's name, which reloads the same chart, for example
    ''' after the stretch option changes; with no image, or a name not in the list, index 0 is used.
    ''' The file read is "&lt;client folder&gt;\&lt;name&gt;.jpg". When that file is missing, the
    ''' picture already shown stays, yet its tag is still set to the requested name below.
    ''' </summary>
    Private Sub InstantDisplay(Optional ByVal atI As Integer = -1)
        Dim cltable As String
        Dim ext As String
        Dim clFN As String
        ext = ".jpg"
        If atI = -1 Then

            If Not picClient.Image Is Nothing Then
                atI = Array.IndexOf(instantJPGs, picClient.Image.Tag)
            End If
            If atI = -1 Then atI = 0
        End If
        cltable = instantJPGs(atI)

        If cmbClients.SelectedItem Is Nothing Then Exit Sub
        clFN = cmbClients.SelectedItem.itemdata
        ' Dir returns an empty string when no file matches, so a missing image is skipped instead
        ' of raising an error in FromFile.
        If Dir(clFN & "\" & cltable & ext) <> "" Then
            If chkStretch.Checked Then
                picClient.SizeMode = PictureBoxSizeMode.StretchImage
            Else
                picClient.SizeMode = PictureBoxSizeMode.Normal
            End If
            ' Image.FromFile keeps the file open for as long as the Image is in use.
            picClient.Image = Image.FromFile(clFN & Path.DirectorySeparatorChar & cltable & ext)
        End If
        If Not picClient.Image Is Nothing Then picClient.Image.Tag = cltable

    End Sub

    ''' <summary>
    ''' Lists each direct subfolder of CurrDBFilePath as a client. The display text is the last path
    ''' segment and the item data is the full path, so a folder ending in "\Case1" shows as "Case1".
    ''' A "-" item with data 0 always comes first.
    ''' </summary>
    Private Sub PopulateClientsCombo()
        Dim clientDirectories() As String
        Dim splts() As String
        Dim directoryName As String
        Dim clName As String
        cmbClients.Items.Clear()
        cmbClients.Items.Add(New ItemNData("-", 0))
        clientDirectories = Directory.GetDirectories(CurrDBFilePath)
        For Each directoryName In clientDirectories
            splts = Split(directoryName, Path.DirectorySeparatorChar)
            clName = splts(UBound(splts))
            cmbClients.Items.Add(New ItemNData(clName, directoryName))
        Next
    End Sub

    ''' <summary>
    ''' The combo is filled only the first time the Clients tab is selected while it is empty. Later
    ''' changes to the folders appear only after the refresh button is used.
    ''' </summary>
    Private Sub tbsRight_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbsRight.SelectedIndexChanged
        If tbsRight.TabPages(tbsRight.SelectedIndex).Text = "Clients" Then
            If cmbClients.Items.Count = 0 Then
                PopulateClientsCombo()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws the current chart so the new size mode takes effect at once.
    ''' </summary>
    Private Sub chkStretch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStretch.CheckedChanged
        InstantDisplay()
    End Sub

    ''' <summary>
    ''' Builds a fixed help text piece by piece, and only CurrDBFilePath changes between runs.
    ''' </summary>
    Private Sub cmdClientHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClientHelp.Click
        Dim strHelpMsg As String

        strHelpMsg = "This feature helps to fill missing predictions for any selected client overlooking their charts and tables, kindly do not type any specific predictions as it may also reflect in other horoscopes."
        strHelpMsg = strHelpMsg & vbCrLf & vbCrLf & "To show Client's charts and tables :"
        strHelpMsg = strHelpMsg & vbCrLf & "1 = Switch to Astro-Office - 2025 -> Horoscopes."
        strHelpMsg = strHelpMsg & vbCrLf & "2 = Right-click on client name from the list."
        strHelpMsg = strHelpMsg & vbCrLf & "3 = Select : Save for personal predictions, give a suitable folder name."
        strHelpMsg = strHelpMsg & vbCrLf & "4 = Switch back to Personal Predictions , click the above refresh button and select your client."
        strHelpMsg = strHelpMsg & vbCrLf & vbCrLf & vbCrLf & "To remove Client's charts and tables :"
        strHelpMsg = strHelpMsg & vbCrLf & "1 = Open windows explorer, go to - " & CurrDBFilePath
        strHelpMsg = strHelpMsg & vbCrLf & "(or Right-Click the database name from top panel to open this folder)."
        strHelpMsg = strHelpMsg & vbCrLf & "2 = Delete the folder which is not required."
        strHelpMsg = strHelpMsg & vbCrLf & "3 = Switch back to Personal Predictions and click the above refresh button."
        strHelpMsg = strHelpMsg & vbCrLf & vbCrLf & "Note : your client data from Astro-Office - 2025 will not be removed."

        MsgBox(strHelpMsg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Re-lists the client folders, clears the shown image and clINIFN, then reloads the grid and
    ''' reapplies the filters. This order leaves the grid consistent with the refreshed list.
    ''' </summary>
    Private Sub cmdClientRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClientRefresh.Click
        Me.Cursor = Cursors.WaitCursor
        PopulateClientsCombo()
        picClient.Image = Nothing : clINIFN = ""
        FetchSavedRecordsInDataGrid(CurrTbName)
        ApplyShowFilters()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Pairs a display string with an arbitrary data value for combo items. A ComboBox shows
    ''' ToString, so only item is visible, while itemData holds the client folder path or 0 for the
    ''' placeholder.
    ''' </summary>
    Private Class ItemNData

        Public item As String
        Public itemData As Object
        Public Sub New(ByVal itm As String, ByVal data As Object)
            item = itm
            itemData = data
        End Sub
        Public Overrides Function ToString() As String
            Return item
        End Function
    End Class

End Class
