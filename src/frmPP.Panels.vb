' Lays out a three-column window split by two draggable bars, vs1 and vs2, and handles the grid,
' import and save controls inside it. Dragging vs2 only moves the bar; on mouse up,
' ResizeControlsDueToSplit2 clamps it and rebuilds the right pane and the middle column.
' ResizeControlsDueToSplit1 does the same for the left grid around vs1, and chkImport places both
' bars and runs both routines in turn. AddMissingBlankRecordsInDB fills gaps in the AllInOne
' table. It holds one connection open, shows progress in lblMissingRecords, and stops early when
' StopInsertingMissingRecords is set.
Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

    Private Sub vs2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vs2.MouseDown
        ' Set here and cleared on mouse up, so MouseMove only moves vs2 while a button is held on
        ' it.
        dragstart = True
    End Sub

    Private Sub vs2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vs2.MouseMove
        ' e.X is relative to vs2, so each move shifts the bar by the cursor's offset from its left
        ' edge; the other controls are not resized until MouseUp.
        If dragstart Then vs2.Left += e.X
    End Sub
    Private Sub vs2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vs2.MouseUp
        dragstart = False
        ResizeControlsDueToSplit2()
    End Sub

    ''' <summary>
    ''' Sizes the left grid and the middle column from vs1's position, and also reads vs2.Left as
    ''' the middle column's right edge.
    ''' </summary>
    Private Sub ResizeControlsDueToSplit1()
        ' need to resize the panels due to this change
        Dim tab3RangeMin As Integer = 100
        ' For a 1000-pixel form the bar may sit between 100 and 400.
        Dim tab3RangeMax As Integer = CInt(Me.Width / 2 - 100)

        If vs1.Left > tab3RangeMax Then vs1.Left = tab3RangeMax
        ' The minimum is applied last, so on a form narrower than 400 pixels, where the maximum
        ' falls below 100, the bar ends at 100.
        If vs1.Left < tab3RangeMin Then vs1.Left = tab3RangeMin

        With pnlDataGrid
            .Left = 0
            ' The grid panel ends one pixel left of the bar.
            .Width = vs1.Left - .Left - 1
        End With

        With dg1
            .Left = 5
            ' Insets the grid by 5 pixels on each side of its panel.
            .Width = pnlDataGrid.Width - .Left - .Left
        End With

        With pnlTableControls
            ' The middle panel fills the gap between the two bars, with a one-pixel margin at each
            ' end.
            .Left = vs1.Left + vs1.Width + 1
            .Width = vs2.Left - .Left - 1
        End With

        With tabLanguages
            ' The tab control is inset 10 pixels on each side of the middle panel, and
            ' txtDefinition a further 10 inside that.
            .Left = pnlTableControls.Left + 10
            .Width = pnlTableControls.Width - 20
        End With

        With txtDefinition
            .Left = tabLanguages.Left + 10
            .Width = tabLanguages.Width - 20
        End With

        With pnlBott
            .Left = pnlTableControls.Left
            .Width = pnlTableControls.Width
        End With
    End Sub
    ''' <summary>
    ''' IgnoreMinMax skips the clamp so a position set by the caller, such as the far right edge, is
    ''' kept.
    ''' </summary>
    Private Sub ResizeControlsDueToSplit2(Optional ByVal IgnoreMinMax As Boolean = False, Optional ByVal forClients As Boolean = False)
        ' need to resize the panels due to this change

        Dim tab3RangeMin As Integer
        Dim tab3RangeMax As Integer

        If Not IgnoreMinMax Then
            ' vs2 is held in the right half of the form and at least 100 pixels from its right
            ' edge, for example 500 to 900 on a 1000-pixel form.
            tab3RangeMin = CInt(Me.Width / 2)
            tab3RangeMax = Me.Width - 100
            If vs2.Left > tab3RangeMax Then vs2.Left = tab3RangeMax
            If vs2.Left < tab3RangeMin Then vs2.Left = tab3RangeMin
        End If

        With tbsRight
            .Left = vs2.Left + vs2.Width + 1
            ' The right tab strip takes all client width to the right of vs2, so it becomes zero
            ' or negative width when vs2 sits at the edge.
            .Width = ClientSize.Width - .Left
        End With

        With pnlImport
            .Left = 1
            .Width = tbsRight.Width - 8
            .Top = 1
            .Height = .Parent.Height - 4
        End With

        With dgImport
            .Left = 5
            .Width = pnlImport.Width - .Left - .Left
        End With

        With lblWait
            .Left = dgImport.Left
            .Width = dgImport.Width
        End With

        ' The clients panel takes exactly the import panel's bounds, so the two overlay each
        ' other.
        With pnlClients
            .Left = pnlImport.Left
            .Width = pnlImport.Width
            .Top = pnlImport.Top
            .Height = pnlImport.Height
        End With

        With cmdClientRefresh
            .Left = pnlClients.Width - .Width - 1
        End With

        With cmbClients
            .Left = 5
            ' The combo box stretches from x=5 to 2 pixels short of the refresh button, which is
            ' right-aligned just above.
            .Width = cmdClientRefresh.Left - .Left - 2
        End With

        ' Both check boxes are anchored from the bottom of their parent: chkClientOnly 30 pixels
        ' up, chkStretch 20 above it.
        chkClientOnly.Top = chkClientOnly.Parent.Height - 30
        chkStretch.Top = chkClientOnly.Top - 20

        With picClient
            .Left = cmbClients.Left
            .Width = pnlClients.Width - .Left - 4
            ' The picture's height ends 10 pixels above chkStretch, so it grows or shrinks with
            ' the panel height.
            .Height = chkStretch.Top - .Top - 10
        End With

        With cmdClientHelp
            .Left = pnlClients.Width - .Width - 1
            .Top = pnlClients.Height - .Height - 1
        End With

        ' Repeats the middle-column layout from ResizeControlsDueToSplit1, so moving either bar
        ' keeps that column between them.
        With pnlTableControls
            .Left = vs1.Left + vs1.Width + 1
            .Width = vs2.Left - .Left - 1
        End With

        With tabLanguages
            .Left = pnlTableControls.Left + 10
            .Width = pnlTableControls.Width - 20
        End With

        With txtDefinition
            .Left = tabLanguages.Left + 10
            .Width = tabLanguages.Width - 20
        End With

        With pnlBott
            .Left = pnlTableControls.Left
            .Width = pnlTableControls.Width
        End With

    End Sub

    Private Sub tabLanguages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Reloads the row only once the form has loaded and while AvoidRecurse is not set.
        If Not FormLoaded Then Return
        If AvoidRecurse Then Exit Sub
        FetchRowData2()
    End Sub

    ''' <summary>
    ''' Builds two comma-terminated lists in SelectedRows order. For example, rows 3 and 5 with
    ''' first-cell ids 17 and 42 give "3,5," and "17,42,". With no selection, both stay empty.
    ''' </summary>
    Private Sub GetSelectedRows(ByRef selrowids As String, ByRef seldbids As String)
        Dim i As Integer
        selrowids = "" : seldbids = ""
        With dg1
            For i = 0 To .SelectedRows.Count - 1
                selrowids &= .SelectedRows(i).Index & ","
                seldbids = seldbids & .SelectedRows(i).Cells(0).Value & ","
            Next
        End With
    End Sub

    Private Sub dg1_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dg1.DataBindingComplete
    End Sub

    Private Sub dg1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg1.KeyUp
        If e.KeyCode = Keys.Delete Then
            Dim selrowids As String = "", seldbids As String = ""
            GetSelectedRows(selrowids, seldbids)
            ' Delete only shows the selected row indexes and ids; no record is removed here.
            MsgBox(selrowids & vbCrLf & seldbids)
        End If
    End Sub

    Private Sub EnableDisableSave(ByVal enable As Boolean)
        If enable Then
            ' The bold font is created only when the button changes from disabled to enabled.
            If Not cmdSave.Enabled Then
                cmdSave.Enabled = True
                cmdSave.Font = New Font(cmdSave.Font.FontFamily, cmdSave.Font.Size, FontStyle.Bold)
            End If
            ' Both branches reset tmrSaveCount.
            tmrSaveCount = 0
        Else
            cmdSave.Enabled = False
            cmdSave.Font = New Font(cmdSave.Font.FontFamily, cmdSave.Font.Size, FontStyle.Regular)
            tmrSaveCount = 0
        End If
    End Sub

    Private Sub tmrSave_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSave.Disposed
        tmrSaveCount = 0
    End Sub

    Private Sub tmrSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSave.Tick

    End Sub

    Private Sub cmbDL3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unlike the tab handler, this reloads without checking FormLoaded or AvoidRecurse.
        FetchRowData2()
    End Sub


    Private Sub chkImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImport.CheckedChanged
        If (chkImport.Checked) Then ' Import
            chkImport.Text = ">>"
            ' Opening the import pane sets the bars at fixed fractions; for a client width of
            ' 1000, vs1 goes to 230 and vs2 to 630.
            vs2.Left = CInt(ClientSize.Width * 0.63)
            vs1.Left = CInt(ClientSize.Width * 0.23)
        Else
            chkImport.Text = "<<"
            ' Closing the import pane pushes vs2 to the right edge, which hides the right pane,
            ' unless the clients pane is still shown.
            If Not chkClients.Checked Then vs2.Left = ClientSize.Width - vs2.Width
        End If
        ResizeControlsDueToSplit1()
        ' The clamp is skipped here so a vs2 placed at the right edge is not pulled back to 100
        ' pixels from it.
        ResizeControlsDueToSplit2(True, False)

        If chkImport.Checked Then
            FetchRowData2()
        End If
    End Sub
    Private Sub dgImport_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgImport.CellDoubleClick
        ' Any failure below, such as a missing cell, skips that statement and carries on.
        On Error Resume Next
        Dim FileName As String
        Dim Intro, RowVal As String
        Dim ColIndex As Integer = 0

        ' Only odd rows are taken as content; the even row above each holds the intro line used to
        ' find the source file name.
        If e.RowIndex Mod 2 = 1 Then
            RowVal = Trim(CStr(dgImport.Rows(e.RowIndex).Cells(ColIndex).Value))
            If RowVal <> "" Then
                Intro = Trim(CStr(dgImport.Rows(e.RowIndex - 1).Cells(ColIndex).Value))
                ' The name is the text before ".mdb". For "old.mdb ..." InStr gives 4 and
                ' Substring(0, 3) gives "old". Without ".mdb", Substring throws, FileName stays
                ' Nothing, and Nothing compares equal to "", so no "From" line is added.
                FileName = Intro.Substring(0, InStr(Intro, ".mdb") - 1)
                If FileName <> "" Then
                    RowVal = "From : " & FileName & vbCrLf & RowVal
                End If

                If (txtDefinition.Text = "") Then
                    txtDefinition.Text = RowVal
                Else
                    ' A block already in the text is not added again; otherwise it is appended
                    ' after a blank line.
                    If txtDefinition.Text.Contains(RowVal) Then
                        MsgBox("Import already done")
                    Else
                        txtDefinition.Text = txtDefinition.Text & vbCrLf & vbCrLf & RowVal
                    End If
                End If

                ' Selects and scrolls to the first place the block occurs, whether it was just
                ' added or already present.
                txtDefinition.SelectionStart = txtDefinition.Text.IndexOf(RowVal)
                txtDefinition.ScrollToCaret()
                txtDefinition.SelectionLength = Len(RowVal)
                txtDefinition.Focus()
            End If
        End If


    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        DeleteCurrentRecord()
    End Sub

    Private Sub pnlTableControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlTableControls.Click

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets a failing insert be skipped while the loop carries on. Row counts
    ''' are 144 for House, 1296 each for Planet and Lagna, and 81 for Vim. Dasa.
    ''' </summary>
    Private Sub AddMissingBlankRecordsInDB(ByVal tbID As enumPPTables)
        On Error Resume Next
        If Me.objDT Is Nothing Then Exit Sub

        Dim q As String
        Dim i, j, k, l, m, n As Integer
        ' Keeps the label's text so it can be restored at EndFun.
        Dim msg As String = Me.lblMissingRecords.Text

        Me.objDT.OpenConnection()

        Select Case tbID
            Case enumPPTables.HousePredictions
                For i = 1 To 12
                    Me.lblMissingRecords.Text = "House=" + CStr(i)
                    ' DoEvents repaints the progress label and lets the UI set
                    ' StopInsertingMissingRecords, which is checked after each insert.
                    Application.DoEvents()
                    For j = 1 To 12
                        q = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(1, 0, 0, 0, 0, " + CStr(i) + ", " + CStr(j) + ", 0)"
                        Me.objDT.ExecuteCommand(q, True, True)
                        If StopInsertingMissingRecords Then GoTo EndFun
                    Next
                Next
            Case enumPPTables.PlanetPredictions  ' planet
                For k = 2 To 10
                    For i = 1 To 12
                        Me.lblMissingRecords.Text = "Planet=" + CStr(k) + " , House=" + CStr(i)
                        Application.DoEvents()
                        For j = 1 To 12
                            q = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(k) + ", 0, 0, 0, " + CStr(i) + ", " + CStr(j) + ", 0)"
                            Me.objDT.ExecuteCommand(q, True, True)
                            If StopInsertingMissingRecords Then GoTo EndFun
                        Next
                    Next
                Next
            Case enumPPTables.LagnaPredictions ' lagna rasi planet house
                For i = 1 To 12
                    For k = 2 To 10
                        For j = 1 To 12
                            Me.lblMissingRecords.Text = "Lagna=" + CStr(i) + " , Planet=" + CStr(k) + " , House=" + CStr(j)
                            Application.DoEvents()
                            ' The rasi is the house counted from the lagna, wrapped past 12. For
                            ' lagna 11 and house 4, 11+4-1 = 14 becomes 2.
                            l = CInt(Val(i) + Val(j) - 1)
                            If l > 12 Then l -= 12
                            q = "INSERT INTO AllInOne([tableID],planet,lagna,lordofhouse,navamsa,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(k) + ", " + CStr(i) + ", 0, 0, " + CStr(j) + ", " + CStr(l) + ", 0)"
                            Me.objDT.ExecuteCommand(q, True, True)
                            If StopInsertingMissingRecords Then GoTo EndFun
                        Next
                    Next
                Next
            Case enumPPTables.VimDasaPredictions
                k = 0 : n = 0 : j = 0 : l = 0
                For m = 2 To 10
                    For i = 2 To 10
                        ' The column order here differs from the other cases: lordofhouse takes j
                        ' and lagna takes i, so both planet and lagna run 2 to 10.
                        q = "INSERT INTO AllInOne([tableID],planet,lordofhouse,lagna,navamsa,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(m) + ", " + CStr(j) + ", " + CStr(i) + ", " + CStr(k) + ", " + CStr(n) + ", " + CStr(l) + ", 0)"
                        Me.objDT.ExecuteCommand(q, True, True)
                        If StopInsertingMissingRecords Then GoTo EndFun
                    Next
                Next
            ' Each panchang group gets its own planet code from 1 to 6, with one row per item in
            ' the lagna column; the loops start at index 1.
            Case enumPPTables.PanchangPredictions
                n = 0 : j = 0 : l = 0 : k = 0
                m = 1
                For i = 1 To UBound(rasis)
                    ' Rasis use each item's itemData value, while the later groups use the loop
                    ' index.
                    q = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(m) + ", " + CStr(Val(rasis(i).itemData)) + ", " + CStr(k) + ", " + CStr(j) + ", " + CStr(n) + ", " + CStr(l) + ", 0)"
                    Me.objDT.ExecuteCommand(q, True, False)
                Next

                m = 2
                For i = 1 To UBound(tithis)
                    q = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(m) + ", " + CStr(Val(i)) + ", " + CStr(k) + ", " + CStr(j) + ", " + CStr(n) + ", " + CStr(l) + ", 0)"
                    Me.objDT.ExecuteCommand(q, True, False)
                Next

                m = 3
                For i = 1 To UBound(nakshatras)
                    q = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(m) + ", " + CStr(Val(i)) + ", " + CStr(k) + ", " + CStr(j) + ", " + CStr(n) + ", " + CStr(l) + ", 0)"
                    Me.objDT.ExecuteCommand(q, True, False)
                Next

                m = 4
                For i = 1 To UBound(yogas)
                    q = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(m) + ", " + CStr(Val(i)) + ", " + CStr(k) + ", " + CStr(j) + ", " + CStr(n) + ", " + CStr(l) + ", 0)"
                    Me.objDT.ExecuteCommand(q, True, False)
                Next

                m = 5
                For i = 1 To UBound(karans)
                    q = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(m) + ", " + CStr(Val(i)) + ", " + CStr(k) + ", " + CStr(j) + ", " + CStr(n) + ", " + CStr(l) + ", 0)"
                    Me.objDT.ExecuteCommand(q, True, False)
                Next

                m = 6
                For i = 1 To UBound(weekdays)
                    q = "INSERT INTO AllInOne([tableID],planet,lagna,navamsa,lordofhouse,house,rasi,forLanguage) VALUES(" + CStr(tbID) + ", " + CStr(m) + ", " + CStr(Val(i)) + ", " + CStr(k) + ", " + CStr(j) + ", " + CStr(n) + ", " + CStr(l) + ", 0)"
                    Me.objDT.ExecuteCommand(q, True, False)
                Next

        End Select
' Reached at the end, or early by the stop flag. Restores the label, closes the connection and
' asks the user to refresh.
EndFun:
        Me.lblMissingRecords.Text = msg
        Me.objDT.CloseConnection2()
        MsgBox("Done , Kindly Refresh !")
    End Sub

End Class
