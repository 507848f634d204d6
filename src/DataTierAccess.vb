' Wraps a single OLE DB connection to an Access database file for the rest of the program. Every
' query or command opens a fresh connection, runs, and closes it again, unless the caller passes
' DontTouchConnection and manages the connection itself through OpenConnection. It also covers
' duplicate-checked inserts, listing table names, creating a new database file, and creating or
' reshaping the AllinOne and AVTR tables. Failure is signalled by Nothing or False return values,
' often with a message box.
Imports System.Data.OleDb
Imports System.IO

Public Class DataTierAccess

    ''' <summary>
    ''' Replaced by OpenConnection on every open, and Nothing whenever the last open failed; callers
    ''' test for Nothing after opening.
    ''' </summary>
    Private myConnAccess As OleDbConnection
    ''' <summary>
    ''' Connection string built once in the constructor from the folder and file name, so every
    ''' later open targets the same file.
    ''' </summary>
    Private csAny As String
    Friend dbName As String
    Private locker

    ''' <summary>
    ''' dbPath is a folder without a trailing separator and dbNam is the file name; a backslash is
    ''' inserted between them.
    ''' </summary>
    Sub New(ByVal dbPath As String, ByVal dbNam As String)
        csAny = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath & "\" & dbNam & ";Persist Security Info=False;User ID=admin;Password=;"

        dbName = dbNam
    End Sub

    ''' <summary>
    ''' Open failures are swallowed; the only sign of failure is myConnAccess being Nothing
    ''' afterwards.
    ''' </summary>
    Friend Sub OpenConnection()
        myConnAccess = New OleDbConnection()
        myConnAccess.ConnectionString = csAny
        Try
            myConnAccess.Open()
        Catch ex As Exception
            myConnAccess = Nothing
            Exit Sub
        End Try
    End Sub

    Private Sub CloseConnection()
        If myConnAccess IsNot Nothing Then
            myConnAccess.Close()
        End If
    End Sub
    Public Sub CloseConnection2()
        If Not myConnAccess Is Nothing Then
            Try
                Lock(locker)
            Catch ex As IO.IOException
            End Try
            If Not myConnAccess Is Nothing Then
                Try
                    myConnAccess.Close()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                myConnAccess = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' The array is indexed (field, row), because ReDim Preserve can only grow the last dimension.
    ''' Bounds are inclusive, so there is one more field slot than dr.FieldCount.
    ''' </summary>
    Private Function ConvertReaderIntoArray(ByRef dr As OleDbDataReader) As String(,)

        Dim fieldArray(dr.FieldCount, 0) As String

        Dim i As Integer
        Dim j As Integer

        If dr.HasRows Then
            j = -1
            ' Read is not tested. The loop ends when GetValue throws after the rows run out, so
            ' the column added on that final pass stays empty. For a reader with no rows, a single
            ' empty column is returned.
            Do While True
                Try
                    dr.Read()
                    j = j + 1
                    ReDim Preserve fieldArray(dr.FieldCount, j)

                    For i = 0 To dr.FieldCount - 1
                        fieldArray(i, j) = dr.GetValue(i).ToString
                    Next

                Catch e As Exception
                    Exit Do
                End Try
            Loop
        End If
        Return fieldArray

    End Function

    ''' <summary>
    ''' With DontTouchConnection the caller must already have opened the connection, and it is left
    ''' open afterwards. Any query error returns Nothing, which the CreateTB methods use to decide
    ''' that a table does not exist yet.
    ''' </summary>
    Friend Function GetDataTable(ByVal ss As String, Optional ByVal DontTouchConnection As Boolean = False) As System.Data.DataTable
        If Not DontTouchConnection Then OpenConnection()

        If myConnAccess Is Nothing Then
            Return Nothing
        End If
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter(ss, myConnAccess)
        Dim myDataSet = New System.Data.DataSet()
        Dim dt As System.Data.DataTable

        Try
            ' The SQL text doubles as the DataSet table name; only the first result table is
            ' returned.
            da.Fill(myDataSet, ss)
            dt = myDataSet.Tables(0)
        Catch e As Exception
            dt = Nothing
        Finally

            If Not DontTouchConnection Then CloseConnection()

        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Opens, runs one non-query, and closes. Errors are shown to the user and reported as False.
    ''' </summary>
    Public Function ExecuteCommand(ByVal es As String) As Boolean

        OpenConnection()
        If myConnAccess Is Nothing Then
            Return False
        End If

        Dim myS As OleDbCommand

        Try
            myS = New OleDbCommand(es, myConnAccess)
            myS.ExecuteNonQuery()
            ExecuteCommand = True

        Catch
            MsgBox(ErrorToString())
            ExecuteCommand = False
        Finally
            CloseConnection()
        End Try
    End Function
    ''' <summary>
    ''' Parses an INSERT of the form "INSERT INTO AllInOne (f1, f2) VALUES (v1, v2)" to build a
    ''' WHERE clause. With AvoidDuplicates it skips the insert when a matching AllinOne row already
    ''' exists.
    ''' </summary>
    Public Function ExecuteCommand(ByVal es As String, ByVal AvoidDuplicates As Boolean, Optional ByVal DontTouchConnection As Boolean = False) As Boolean

        Dim tb As String = es
        ' Replace is case-sensitive, so the table name must appear exactly as "AllInOne" for the
        ' split on "=" to put the field list at index 1 and the values at index 2.
        tb = Replace(tb, "[tableID]", "tableID")
        tb = Replace(tb, "INSERT INTO", "")
        tb = Replace(tb, "VALUES", "=")
        tb = Replace(tb, "AllInOne", "=")

        Dim parsedStrings As String()
        ' Example: " = (planet, lagna) = (3, 5)" splits into three parts. Part 1 becomes
        ' "planet,lagna" and part 2 becomes "3,5" once spaces and parentheses are removed.
        parsedStrings = tb.Split("="c)

        Dim mfields As String()
        Dim mValues As String()

        Dim z As String = Trim(parsedStrings(1))
        z = Replace(z, " ", "")
        z = Replace(z, "(", "")
        z = Replace(z, ")", "")

        mfields = z.Split(","c)
        z = Trim(parsedStrings(2))
        z = Replace(z, " ", "")
        z = Replace(z, "(", "")
        z = Replace(z, ")", "")
        ' Fields and values are paired by position, so values must not contain commas,
        ' parentheses, spaces or "=".
        mValues = z.Split(","c)

        Dim c As Integer

        Dim keyVal As String = ""
        For c = 0 To UBound(mfields)

            ' forLanguage is left out of the key, so the duplicate check ignores it.
            If mfields(c) = "forLanguage" Then Continue For

            ' For the example this builds " AND planet=3 AND lagna=5", which RemoveCommas then
            ' processes with the " AND " separator.
            keyVal = keyVal & " AND " & mfields(c) & "=" & mValues(c)

        Next c

        keyVal = RemoveCommas(keyVal, " AND ")
        Dim dtAE As System.Data.DataTable = If(AvoidDuplicates, GetDataTable("SELECT count(id) FROM AllinOne WHERE " & keyVal, DontTouchConnection), Nothing)

        ' Without AvoidDuplicates, or if the count query fails, the insert still goes ahead.
        If dtAE Is Nothing Then
            'Do nothing and continue
        Else
            ' A positive count ends the function before inserting, returning the default False.
            If Val(dtAE.Rows(0)(0).ToString) > 0 Then
                Exit Function
            End If
        End If
        If Not DontTouchConnection Then OpenConnection()

        If myConnAccess Is Nothing Then
            Return False
        End If

        Dim myS As OleDbCommand

        Try
            myS = New OleDbCommand(es, myConnAccess)
            myS.ExecuteNonQuery()
            ExecuteCommand = True

        Catch
            MsgBox(ErrorToString())
            ExecuteCommand = False
        Finally
            If Not DontTouchConnection Then CloseConnection()
        End Try
    End Function

    ''' <summary>
    ''' Slot 0 always holds the placeholder "Nothing", followed by the table names. Three tables
    ''' give a four-element array, while a failed open gives only the placeholder.
    ''' </summary>
    Friend Function GetAllTableNames() As String()
        Dim tnames() As String
        ReDim tnames(0)

        Dim dataTbl As System.Data.DataTable = Nothing
        Dim arrRest(3) As String
        ' The fourth schema restriction is the table type, so only user tables are listed, not
        ' views or system tables.
        arrRest(3) = "Table"

        OpenConnection()
        If myConnAccess Is Nothing Then
            ReDim tnames(0)
            tnames(0) = "Nothing"
            CloseConnection()
            Return tnames
        End If

        dataTbl = myConnAccess.GetSchema("Tables", arrRest)
        ReDim tnames(dataTbl.Rows.Count)
        tnames(0) = "Nothing"

        Dim i As Integer
        For i = 0 To dataTbl.Rows.Count - 1
            ' Column 2 of the OLE DB "Tables" schema is the table name.
            tnames(i + 1) = dataTbl.Rows(i).Item(2).ToString
        Next i

        CloseConnection()
        Return tnames
    End Function
    ''' <summary>
    ''' Creates an empty database file through ADOX. It returns True on success and the default
    ''' False after any reported error.
    ''' </summary>
    Public Function Create_New_2020_Databases(ByVal dbPathAndName As String) As Boolean

        Dim cat As New ADOX.Catalog()
        Dim newCreatedDB As Boolean = False

        On Error GoTo mErr

        cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPathAndName)

        MsgBox("The database got created (" & dbPathAndName & ").")
        newCreatedDB = True
        cat = Nothing
        Create_New_2020_Databases = newCreatedDB
        Exit Function
mErr:
        ' For this one error number, the existing file is deleted and Resume re-runs the Create
        ' statement.
        If Err.Number = -2147217897 Then
            Kill(dbPathAndName)
            Resume
        End If

        MsgBox(Err.Number & ": " & Err.Description)
        Exit Function
    End Function
    Friend Function CreateTBAllInOne() As Boolean
        'We use this Helper table to store the AllInOne in 1 table
        Dim sqlString As String
        Dim idd As String

        ' useSQLite selects the auto-increment id syntax; otherwise the IDENTITY form is used.
        If useSQLite Then
            idd = "[id] INTEGER PRIMARY KEY AUTOINCREMENT, "
        Else
            idd = "[id] IDENTITY(1,1), "
        End If

        ' A failed select is taken to mean the table is missing; when the table exists, the
        ' function shows a message and returns False.
        Dim ds As System.Data.DataTable = GetDataTable("SELECT * FROM AllinOne")

        If ds Is Nothing Then
            sqlString = "CREATE TABLE [AllinOne] (" & idd & "[tableID] INTEGER, [planet] INTEGER, [lagna] INTEGER, [LordOfHouse] INTEGER, [navamsa] INTEGER, [house] INTEGER, [rasi] INTEGER, [definition] MEMO, [forLanguage] INTEGER NOT NULL DEFAULT 1 ); "

            If ExecuteCommand(sqlString) Then
                CreateTBAllInOne = True
                ' forLanguage is part of the unique index, so the same key combination may appear
                ' once per language.
                sqlString = "CREATE UNIQUE INDEX [u1] ON [AllinOne] ( [planet], [lagna], [LordOfHouse], [navamsa], [house], [rasi], [tableID], [forLanguage] );"
                If ExecuteCommand(sqlString) Then
                    CreateTBAllInOne = True
                Else
                    CreateTBAllInOne = False
                End If
            Else
                CreateTBAllInOne = False
            End If

            ds = Nothing
        Else
            MsgBox("TABLE ALREADY CREATED")
        End If

    End Function
    Friend Sub AlterTablesAccess()

    End Sub
    ''' <summary>
    ''' Reads the table with a full select only to inspect its column names before dropping the
    ''' column.
    ''' </summary>
    Private Sub RemoveField(ByVal tbname As String, ByVal fn As String)

        Dim ds As System.Data.DataTable = GetDataTable("SELECT * FROM " & Trim(tbname))

        If ds.Columns.IndexOf(Trim(fn)) > -1 Then
            Dim sqlString As String = "ALTER TABLE " & Trim(tbname) & " DROP COLUMN " & Trim(fn) & ";"

            If ExecuteCommand(sqlString) Then
                MsgBox("Field " & fn & " removed successfully")
            Else
                MsgBox("Field " & fn & " could not be removed")
            End If
        Else    'Field already removed...
            MsgBox("Field " & fn & " already removed")
        End If

        ds = Nothing
    End Sub
    ''' <summary>
    ''' nonull appends NOT NULL to the column definition. A positive defint then fills NULL
    ''' forLanguage values in AllinOne with that number.
    ''' </summary>
    Private Sub AddField(ByVal tbname As String, ByVal fn As String, ByVal ft As String, Optional ByVal nonull As Boolean = False, Optional ByVal defint As Integer = 0)

        Dim ds As System.Data.DataTable = GetDataTable("SELECT * FROM " & Trim(tbname))

        ' Adding is skipped when a column of that name already exists. If the select fails, ds is
        ' Nothing.
        If ds.Columns.IndexOf(Trim(fn)) = -1 Then
            Dim sqlString As String = "ALTER TABLE " & Trim(tbname) & " ADD COLUMN " & Trim(fn) & " " & Trim(ft)

            If nonull Then sqlString = sqlString & " NOT NULL "

            sqlString = sqlString & ";"

            If ExecuteCommand(sqlString) Then
                MsgBox("Field " & fn & " added successfully")
                If defint > 0 Then
                    sqlString = "UPDATE AllinOne SET forLanguage=" & defint & " WHERE forLanguage Is NULL"
                    If ExecuteCommand(sqlString) Then MsgBox("Default value added successfully")

                End If
            Else
                MsgBox("Field " & fn & " could not be added")
            End If
        Else
            MsgBox("Field " & fn & " already added")
        End If

        ds = Nothing
    End Sub


    ''' <summary>
    ''' Rebuilds AllinOne with a LordOfHouse column by renaming, recreating, copying and dropping.
    ''' Each step runs only if the previous one succeeded, so a failure part-way leaves OldAllinOne
    ''' in place.
    ''' </summary>
    Private Sub AlterTablesSQLite()
        'OLD Technique:
        'This will add field LordOfHouse to tables.
        Dim sqlString As String

        Dim ds As System.Data.DataTable = GetDataTable("SELECT * FROM AllinOne")

        If ds.Columns.IndexOf("LordOfHouse") = -1 Then

            sqlString = "ALTER TABLE AllinOne RENAME TO OldAllinOne;"
            If ExecuteCommand(sqlString) Then
                sqlString = "CREATE TABLE [AllinOne] ([planet] INTEGER, [lagna] INTEGER, [LordOfHouse] INTEGER, [navamsa] INTEGER, [house] INTEGER, [rasi] INTEGER, [definition] MEMO, [id] INTEGER PRIMARY KEY AUTOINCREMENT, [tableID] INTEGER ); "

                If ExecuteCommand(sqlString) Then
                    sqlString = "CREATE UNIQUE INDEX [u1] ON [AllinOne] ( [planet], [lagna], [LordOfHouse], [navamsa], [house], [rasi], [tableID] );"
                    If ExecuteCommand(sqlString) Then
                        ' LordOfHouse is not in the copied column list, so copied rows get NULL
                        ' there, while id values are kept.
                        sqlString = "INSERT INTO AllinOne (planet, lagna, navamsa, house, rasi, definition, id, tableID) SELECT planet, lagna, navamsa, house, rasi, definition, id, tableID FROM OldAllinOne;"
                        If ExecuteCommand(sqlString) Then
                            sqlString = "DROP TABLE OldAllinOne;"
                            ExecuteCommand(sqlString)
                        End If
                    End If
                End If
            End If
        End If

        ds = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as CreateTBAllInOne but without forLanguage, and the unique index covers one
    ''' column fewer; the CREATE statement is shown to the user first.
    ''' </summary>
    Private Function CreateTBAllInOne_NR() As Boolean
        'We use this Helper table to store the AllInOne in 1 table
        Dim sqlString As String
        Dim idd As String

        If useSQLite Then
            idd = "[id] INTEGER PRIMARY KEY AUTOINCREMENT, "
        Else
            idd = "[id] IDENTITY(1,1), "
        End If

        Dim ds As System.Data.DataTable = GetDataTable("SELECT * FROM AllinOne")

        If ds Is Nothing Then
            sqlString = "CREATE TABLE [AllinOne] (" & idd & "[tableID] INTEGER, [planet] INTEGER, [lagna] INTEGER, [LordOfHouse] INTEGER, [navamsa] INTEGER, [house] INTEGER, [rasi] INTEGER, [definition] MEMO ); "
            MsgBox(sqlString)
            If ExecuteCommand(sqlString) Then
                CreateTBAllInOne_NR = True
                sqlString = "CREATE UNIQUE INDEX [u1] ON [AllinOne] ( [planet], [lagna], [LordOfHouse], [navamsa], [house], [rasi], [tableID] );"
                If ExecuteCommand(sqlString) Then
                    CreateTBAllInOne_NR = True
                Else
                    CreateTBAllInOne_NR = False
                End If
            Else
                CreateTBAllInOne_NR = False
            End If

            ds = Nothing
        Else
            MsgBox("TABLE ALREADY CREATED")
        End If

    End Function

    ''' <summary>
    ''' Creates the AVTR table only when a select on it fails. No index is added, and if the table
    ''' already exists the function returns False.
    ''' </summary>
    Friend Function CreateTBAstroVastuTipsRemedies() As Boolean
        'We use this Helper table to store sets of tips and remedies
        Dim sqlString As String
        Dim idd As String
        Dim tbName As String = "AVTR"
        If useSQLite Then
            idd = "[id] INTEGER PRIMARY KEY AUTOINCREMENT, "
        Else
            idd = "[id] IDENTITY(1,1), "
        End If

        Dim ds As System.Data.DataTable = GetDataTable("SELECT * FROM " & tbName)

        If ds Is Nothing Then
            sqlString = "CREATE TABLE [" & tbName & "] (" & idd & "[TR] INTEGER, [forRoom] INTEGER, [forObject] INTEGER, [atDir] INTEGER, [definition] MEMO );"

            MsgBox(sqlString)

            If ExecuteCommand(sqlString) Then
                CreateTBAstroVastuTipsRemedies = True

            Else
                CreateTBAstroVastuTipsRemedies = False
            End If

            ds = Nothing
        Else
            MsgBox("TABLE ALREADY CREATED")
        End If

    End Function

End Class
