''' <summary>
''' Holds module-wide state (the useSQLite flag and the TableNames slots) and standalone helpers:
''' creating a Jet Access database through ADOX, locating and selecting combo box items by text or
''' item data, trimming a delimiter from both ends of a string, converting text to an integer and
''' checking file names for punctuation or spaces. SelectComboItemIfFound relies on FindListItem for
''' its search.
''' </summary>
Module modPublic
    Public useSQLite As Boolean
    ''' <summary>
    ''' A bound of 10 gives eleven slots, indexes 0 to 10.
    ''' </summary>
    Public TableNames(10) As String

    ''' <summary>
    ''' Prediction tables of AllinOne; the value is the tableID stored there.
    ''' </summary>
    Public Enum enumPPTables
        None = 0
        HousePredictions = 1
        PlanetPredictions = 2
        LagnaPredictions = 3
        LagneshaPredictions = 4
        NavamsaPredictions = 5
        AspectsNAssociations = 6
        VimDasaPredictions = 7
        DasaSystem = 8
        daysTable = 9
        YoginiDasaPredictions = 10
        LKDasaPredictions = 11
        PanchangPredictions = 12
    End Enum

    Function CreateNewAccessDatabase(ByVal dbPathAndName As String, ByVal DeleteIfFound As Boolean) As Boolean
        Dim success As Boolean = False
        Dim cat As New ADOX.Catalog

        On Error GoTo L1
        cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPathAndName)
        success = True
        cat = Nothing
L0:
        CreateNewAccessDatabase = success
        Exit Function

L1:
        ' For this error code with DeleteIfFound set, the existing file is deleted and Resume
        ' re-runs cat.Create; any other error shows a message and returns False.
        If Err.Number = -2147217897 And DeleteIfFound Then
            Kill(dbPathAndName)
            Resume
        End If
        MsgBox("" & Err.Number & " : " & Err.Description)
        GoTo L0
    End Function

    Function SelectComboItemIfFound(ByVal myCmb As ComboBox, ByVal findStr As Object, _
       Optional ByVal FindByItemData As Boolean = False)
        Dim refInt As Integer
        ' Searches by display text unless FindByItemData is set; on no match the text is typed
        ' into the combo instead, and the return value is the resulting SelectedIndex.
        refInt = FindListItem(myCmb, findStr, Not FindByItemData)
        If refInt = -1 Then
            myCmb.Text = findStr
            If Err.Number <> 0 Then  'if number was set...
                myCmb.SelectedIndex = -1
            End If
        Else
            myCmb.SelectedIndex = refInt
        End If
        SelectComboItemIfFound = myCmb.SelectedIndex
    End Function

    Function FindListItem(ByVal myobj As Object, ByVal itemName As Object, ByVal findByName As Boolean, Optional ByVal AsAPartOfName As Boolean = False) As Integer
        Dim icount As Integer
        Dim i As Integer

        icount = -1 'set the default to not found
        With myobj

            ' Items is late-bound, so any control exposing an Items collection works; the first
            ' match wins and -1 means none.
            For i = 0 To .items.Count - 1
                If findByName Then
                    If AsAPartOfName Then
                        ' Case-insensitive substring match, e.g. items "Sun","Moon" with itemName
                        ' "moo" returns 1.
                        If InStr(LCase(.items(i).ToString), LCase(itemName)) <> 0 Then
                            icount = i
                            Exit For
                        End If
                    Else
                        If StrComp(.items(i).ToString, itemName, CompareMethod.Text) = 0 Then
                            icount = i
                            Exit For
                        End If
                    End If
                Else
                    ' Compares each item's itemdata member, so items must expose one.
                    If .Items(i).itemdata = itemName Then
                        icount = i
                        Exit For
                    End If
                End If
            Next
        End With
        FindListItem = icount

    End Function

    Function RemoveCommas(ByVal str As String, Optional ByVal nocomma As String = "") As String
        Dim delimiter As String
        Dim dLen As Integer
        Dim str2 As String

        If Trim(nocomma) = "" Then
            delimiter = ","
        Else
            delimiter = Trim(nocomma)
        End If
        dLen = Len(delimiter)
        str2 = Trim(str)
        ' Strips repeated leading and trailing delimiters but keeps inner ones, e.g. "  ,,a,b, "
        ' becomes "a,b"; multi-character delimiters work through dLen.
        Do While Left(str2, dLen) = delimiter
            str2 = Right(str2, Len(str2) - dLen)
        Loop
        Do While Right(str2, dLen) = delimiter
            str2 = Left(str2, Len(str2) - dLen)
        Loop
        RemoveCommas = Trim(str2)
    End Function

    Public Function ConvertToInteger(ByVal value As String) As Integer
        If String.IsNullOrEmpty(value) Then
            value = "0"
        End If
        ' Null or empty gives 0; other non-numeric text throws FormatException.
        Return System.Convert.ToInt32(value)
    End Function

    Public Function FileNameHasUnwantedCharacters(ByVal fn As String) As Boolean
        Dim i As Integer
        Dim fnHasUnwantedChars As Boolean
        Dim badCharStrArray As String = ", . ? ! % * : ;"
        Dim badStrArray() As String
        fnHasUnwantedChars = False
        ' Splitting on spaces yields the eight punctuation marks, so a space itself is tested
        ' separately below; "report.txt" and "my file" both return True.
        badStrArray = Split(badCharStrArray, " ")
        For i = 0 To UBound(badStrArray)
            If InStr(fn, badStrArray(i)) > 0 Then
                fnHasUnwantedChars = True
                Exit For
            End If
        Next
        If InStr(fn, " ") > 0 Then fnHasUnwantedChars = True
        FileNameHasUnwantedCharacters = fnHasUnwantedChars
    End Function


End Module
