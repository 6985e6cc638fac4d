''' <summary>
''' Turns a chosen SQLite database file into generated Java source files. GetDatabase records the
''' file's path parts, output folder and a default package name. Connect reads the Tables and
''' Columns schema through an ADO.NET provider, fills dtFinalColumnSchema and the per-table key
''' counts in dtPrimaryKeysCount, binds them to grids and calls SetarrayLists to pick the tables
''' that get classes. Create Files needs a successful connect, an existing folder and a package name
''' before it writes a helper, one class per chosen table and optional batch-insert code. The steps
''' share state through fields, which ClearEverythingBeforeReconnect resets before a new file or
''' connect.
''' </summary>
Public Class frmMaster

#Region "LOAD AND CLOSE"
    Private Sub frmMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GetPasswords()
        RetrieveCredentials()
        Application.DoEvents()

        ' dtFinalColumnSchema gets typed columns, so the string values added in btnConnect are
        ' converted to Int32 and Boolean. This lets ORDINAL_POSITION sort numerically and lets
        ' filters such as PRIMARY_KEY = True work. For example, as Int32, 10 sorts after 2 rather
        ' than before it.
        With dtFinalColumnSchema
            .Columns.Add("ORDINAL_POSITION", GetType(Int32))
            .Columns.Add("TABLE_NAME", GetType(String))
            .Columns.Add("COLUMN_NAME", GetType(String))
            .Columns.Add("DATA_TYPE", GetType(String))
            .Columns.Add("PRIMARY_KEY", GetType(Boolean))
            .Columns.Add("AUTOINCREMENT", GetType(Boolean))
            .Columns.Add("UNIQUE", GetType(Boolean))
            .Columns.Add("IS_NULLABLE", GetType(Boolean))
            .Columns.Add("COLUMN_DEFAULT", GetType(String))
        End With

        ' These two columns have no type and so hold strings. PK_COUNT is stored as text and
        ' converted back to a number where it is read, as in SetarrayLists and
        ' CreateDataObjectClasses.
        With dtPrimaryKeysCount
            .Columns.Add("TABLE_NAME")
            .Columns.Add("PK_COUNT")
        End With
        Application.DoEvents()
    End Sub
#End Region

#Region "CHOOSE INPUT, PACKAGE, OUTPUT. SETTINGS"

    Private Sub btnChooseInputFile_Click(sender As Object, e As EventArgs) Handles btnChooseInputFile.Click
        ' Opens the file-type menu at the pointer; its SQLite and Access items both lead to
        ' GetDatabase.
        ContextMenuStrip1.Show(MousePosition)
    End Sub

    Private Sub btnSetFileLocation_Click(sender As Object, e As EventArgs) Handles btnSetFileLocation.Click
        fbd.ShowNewFolderButton = True
        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
            filesLocation = fbd.SelectedPath
            lblFilesLocation.Text = filesLocation
        Else
            ' On cancel the label is reset to the current filesLocation, so the label and the
            ' field stay in step.
            lblFilesLocation.Text = filesLocation
        End If
    End Sub

    Private Sub TSMSQLiteFile_Click(sender As Object, e As EventArgs) Handles TSMSQLiteFile.Click
        GetDatabase("SQLite")
    End Sub

    Private Sub TSMMSAccess_Click(sender As Object, e As EventArgs) Handles TSMMSAccess.Click
        GetDatabase("Access")
    End Sub

    ''' <summary>
    ''' Sets the open-dialog filter for the chosen kind of file. On OK it records the file path, its
    ''' name parts, its lowercased extension and folder, and a default package name. Excel and CSV
    ''' add no filter text here. Cancelling leaves all earlier state untouched, because the reset
    ''' runs only after OK.
    ''' </summary>
    Public Sub GetDatabase(ByVal fileType As String)
        Dim sb As New Text.StringBuilder
        Select Case fileType
            Case "SQLite"
                sb.Append("SQLite database files (*.db, *.db3, *.sqlite,*.sqlite3) | *.db; *.db3; *.sqlite; *.sqlite3")
            Case "Access"
                sb.Append("Microsoft Access database (*.mdb, *.accdb)|*.mdb; *.accdb")
            Case "Excel"

            Case "CSV"

        End Select
        ofd.Filter = sb.ToString()
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ClearEverythingBeforeReconnect()
            'get the db name and directory to the label

            dbFullPath = ofd.FileName
            lblInputFileLocation.Text = dbFullPath
            'break into other parts.
            dbNameOnly = IO.Path.GetFileName(dbFullPath)
            dbNameWithoutExtension = IO.Path.GetFileNameWithoutExtension(dbFullPath)
            ' Lowercased so that btnConnect's extension cases match whatever the file's case.
            ' Connect relies on dbExtn as set here, not on the label text.
            dbExtn = IO.Path.GetExtension(dbFullPath).ToLower
            filesLocation = IO.Path.GetDirectoryName(dbFullPath)
            lblFilesLocation.Text = filesLocation

            ' Example: for MyDb.sqlite this gives dbNameWithoutExtension "MyDb", packageName
            ' "com.example.MyDb" and the label "com.example.mydb". btnCreateFiles later reads the
            ' lowercased label.
            packageName = "com.example." & dbNameWithoutExtension
            lblPackageName.Text = packageName.ToLower
        End If
    End Sub

#End Region

#Region "CONNECT"
    ''' <summary>
    ''' Re-reads the schema of the chosen file. It resets state, opens the database by extension and
    ''' collects user table names, then builds the column grid, key counts and table lists. Only the
    ''' SQLite extensions do any work; the Excel and Access cases leave dbConnected False, so they
    ''' end at the failure message.
    ''' </summary>
    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        Me.Cursor = Cursors.WaitCursor

        ClearEverythingBeforeReconnect()
        Application.DoEvents()


        ' The path is taken from the label, while the provider choice below uses dbExtn as
        ' GetDatabase set it.
        dbFullPath = lblInputFileLocation.Text.Trim
        If Not IO.File.Exists(dbFullPath) Then
            MessageBox.Show(Me, "No database chosen", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Select Case dbExtn
            Case ".db", ".db3", ".sqlite", ".sqlite3"
                Try

                    ' GetFactory needs System.Data.SQLite registered as an ADO.NET provider. If it
                    ' is not, it throws, and the Catch below reports the error.
                    dbFactory = Common.DbProviderFactories.GetFactory("System.Data.SQLite")
                    dbConnection = dbFactory.CreateConnection
                    dbConnection.ConnectionString = "Data Source=" & dbFullPath & ";Version=3;"

                    dbConnection.Open()

                    ' Both schema tables are read while the connection is open. The connection is
                    ' closed once the table list is built, and the column schema stays in memory
                    ' for the steps below.
                    dtSchemaTables = dbConnection.GetSchema("Tables")
                    dtSchemaColumns = dbConnection.GetSchema("Columns")

                    arrUserTableList.Clear()
                    For Each drSchemaTables As DataRow In dtSchemaTables.Rows
                        ' Only rows of type "table" are kept, and android_metadata and SQLite's
                        ' own sqlite_sequence table are left out, so neither gets a class. The
                        ' Contains test keeps each name once.
                        If drSchemaTables("TABLE_TYPE") = "table" And _
                            drSchemaTables("TABLE_NAME") <> "android_metadata" And _
                            drSchemaTables("TABLE_NAME") <> "sqlite_sequence" Then

                            If Not arrUserTableList.Contains(drSchemaTables("TABLE_NAME")) Then
                                arrUserTableList.Add(drSchemaTables("TABLE_NAME"))
                            End If

                        End If
                    Next
                    dbConnection.Close()
                    dbConnected = True
                Catch ex As Exception
                    UpdateProgress(ex.Message)
                End Try
            Case ".xls", ".xlsx"

            Case ".mdb"

            Case ".accdb"

        End Select

        ' ClearEverythingBeforeReconnect set dbConnected to False, so it is True here only when
        ' the SQLite branch reached its end without an exception.
        If dbConnected Then
            UpdateProgress("Database connected successfully..")
        Else
            UpdateProgress("There was a problem connecting the database..")
            ' The schema read last time is not shown again for a database that failed.
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Emptied here because ClearEverythingBeforeReconnect does not clear it.
        dtFinalColumnSchema.Rows.Clear()

        Select Case dbExtn
            Case ".db", ".db3", ".sqlite", ".sqlite3"
                For Each drColumns As DataRow In dtSchemaColumns.Rows
                    ' The same two tables are excluded as above, so the column rows match the
                    ' table list. Each value is read as text and converted back by the typed
                    ' columns of dtFinalColumnSchema when the row is added.
                    If drColumns("TABLE_NAME") <> "android_metadata" And drColumns("TABLE_NAME") <> "sqlite_sequence" Then

                        Dim Ordinal_Position As String = drColumns.Item("ORDINAL_POSITION").ToString
                        Dim tableNameValue As String = drColumns.Item("TABLE_NAME").ToString
                        Dim Column_Name As String = drColumns.Item("COLUMN_NAME").ToString
                        Dim Data_Type As String = CDATC(drColumns.Item("DATA_TYPE").ToString)
                        Dim Primary_Key As String = drColumns.Item("PRIMARY_KEY").ToString
                        Dim Autoincrement As String = drColumns.Item("AUTOINCREMENT").ToString

                        Dim Unique As String = drColumns.Item("UNIQUE").ToString
                        Dim Is_Nullable As String = drColumns.Item("IS_NULLABLE").ToString
                        Dim Column_Default As String = drColumns.Item("COLUMN_DEFAULT").ToString

                        ' A column that is both key and unique is renamed _ID in the schema table,
                        ' so the grid, the constants, the fields and the getters and setters all
                        ' use that name.
                        If CBool(Primary_Key) And CBool(Unique) Then
                            Column_Name = "_ID"
                        ElseIf CBool(Primary_Key) And Not CBool(Unique) Then
                        End If

                        dtFinalColumnSchema.Rows.Add(New String() { _
                                                      Ordinal_Position, _
                                                      tableNameValue, _
                                                      Column_Name, _
                                                      Data_Type, _
                                                      Primary_Key, _
                                                      Autoincrement, _
                                                      Unique, _
                                                      Is_Nullable, _
                                                      Column_Default})

                    End If
                Next

                'update the primary key count 
                For Each t As String In arrUserTableList
                    ' Counts this table's key columns through the view's filter; Like without
                    ' wildcards matches the whole name. Example: a table with keys a and b gets
                    ' PK_COUNT 2, and a table with no key gets 0. The count is stored as text.
                    Dim strRowFilter As String = ""
                    strRowFilter = "TABLE_NAME Like '" & t & "' AND PRIMARY_KEY = True"
                    dtFinalColumnSchema.DefaultView.RowFilter = strRowFilter
                    Dim int_Count As Int32 = dtFinalColumnSchema.DefaultView.Count
                    dtPrimaryKeysCount.Rows.Add(New String() {t, int_Count})
                Next
            Case ".mdb", ".accdb"

        End Select
        Application.DoEvents()

        dtFinalColumnSchema.DefaultView.Sort = "ORDINAL_POSITION"

        ' The grid gets a copy with its own sort by table and then by position. The filters and
        ' sorts that CreateDataObjectClasses later puts on dtFinalColumnSchema.DefaultView
        ' therefore do not change what the grid shows.
        Dim dtTemp As DataTable = dtFinalColumnSchema.Copy()
        dtTemp.DefaultView.Sort = "TABLE_NAME Asc,ORDINAL_POSITION Asc"

        Application.DoEvents()

        ' Columns are bound by index, so the grid's first nine columns must stay in this order to
        ' match the schema fields.
        With dgvUserTableColumns
            .AutoGenerateColumns = False
            .Columns(0).DataPropertyName = "ORDINAL_POSITION"
            .Columns(1).DataPropertyName = "TABLE_NAME"
            .Columns(2).DataPropertyName = "COLUMN_NAME"
            .Columns(3).DataPropertyName = "DATA_TYPE"
            .Columns(4).DataPropertyName = "PRIMARY_KEY"
            .Columns(5).DataPropertyName = "AUTOINCREMENT"
            .Columns(6).DataPropertyName = "UNIQUE"
            .Columns(7).DataPropertyName = "IS_NULLABLE"
            .Columns(8).DataPropertyName = "COLUMN_DEFAULT"
            .DataSource = dtTemp
        End With

        Application.DoEvents()

        lstTables.Items.Clear()
        For Each t As String In arrUserTableList
            lstTables.Items.Add(t)
        Next

        ' These grid columns are found by name, so the grid must have columns named TABLE_NAME and
        ' PK_COUNT. SetarrayLists runs after this, because it reads the key counts just built.
        With dgvPrimaryColumnsCount
            .AutoGenerateColumns = False
            .Columns("TABLE_NAME").DataPropertyName = "TABLE_NAME"
            .Columns("PK_COUNT").DataPropertyName = "PK_COUNT"
            .DataSource = dtPrimaryKeysCount
        End With

        'ArrayList of tables to create and skip
        SetarrayLists()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sorts tables by their key count into arrtablesWithUniquePK (one key column) and
    ''' arrtablesWithoutUniqueWithPK (several keys). It then merges both into arrTablesToCreate,
    ''' single-key tables first, with no repeats. Tables with no key join no list.
    ''' dtPrimaryKeysCount must already be filled for the current schema. Example: tables a (one
    ''' key), b (two keys) and c (no key) give arrTablesToCreate holding a's entry and then b.
    ''' </summary>
    Public Sub SetarrayLists()
        arrTablesToCreate.Clear()
        arrtablesWithoutUniqueWithPK.Clear()
        arrtablesWithUniquePK.Clear()
        arrTablesToSkip.Clear()

        Dim pkCount As Int32 = 0
        ' Every schema row is compared with every count row, so the work grows with columns times
        ' tables. Each matching pair is classified by the count, which is stored as text and
        ' converted here.
        For Each dr1 As DataRow In dtFinalColumnSchema.Rows
            For Each dr2 As DataRow In dtPrimaryKeysCount.Rows
                If dr2("TABLE_NAME") = dr1("TABLE_NAME") Then
                    pkCount = dr2("PK_COUNT")

                    Select Case pkCount
                        Case 0
                        ' With one key the table is added whether or not the key is unique, and
                        ' both branches add the RS form of the name.
                        Case 1  '_ID Column
                            If dr1("PRIMARY_KEY") = True AndAlso dr1("UNIQUE") = True Then
                                If Not arrtablesWithUniquePK.Contains(RS(dr1("TABLE_NAME"))) Then
                                    arrtablesWithUniquePK.Add(RS(dr1("TABLE_NAME")))
                                End If
                            ElseIf dr1("PRIMARY_KEY") = True AndAlso dr1("UNIQUE") = False Then
                                If Not arrtablesWithUniquePK.Contains(RS(dr1("TABLE_NAME"))) Then
                                    arrtablesWithUniquePK.Add(RS(dr1("TABLE_NAME")))
                                End If
                            End If
                        ' Only non-unique key columns add the table here, and the plain name is
                        ' used, not the RS form.
                        Case Is > 1
                            If dr1("PRIMARY_KEY") = True AndAlso dr1("UNIQUE") = False Then
                                If Not arrtablesWithoutUniqueWithPK.Contains(dr1("TABLE_NAME")) Then
                                    arrtablesWithoutUniqueWithPK.Add(dr1("TABLE_NAME"))
                                End If
                            End If
                        Case Else
                    End Select

                End If
            Next
        Next

        'Tables with Unique PK
        For Each s As String In arrtablesWithUniquePK
            If Not arrTablesToCreate.Contains(s) Then
                arrTablesToCreate.Add(s)
            End If
        Next

        'taables without unique PK
        For Each s As String In arrtablesWithoutUniqueWithPK
            If Not arrTablesToCreate.Contains(s) Then
                arrTablesToCreate.Add(s)
            End If
        Next

    End Sub

#End Region

#Region "BUILD DOWNLOADABLE FILES"

    Private Sub btnCreateFiles_Click(sender As Object, e As EventArgs) Handles btnCreateFiles.Click

        ' The login form is shown only when both the email and the password are empty. The click
        ' then ends, so the user clicks again after logging in.
        If strEmail.Length = 0 AndAlso strPassword.Length = 0 Then
            Dim lf As New frmLogin
            lf.ShowDialog()
            Exit Sub
        End If

        SplitContainer3.Panel2Collapsed = False
        dbVersion = nudDBVersion.Value

        If Not dbConnected Then
            MessageBox.Show(Me, "Database not connected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The folder and package are taken from the labels the user sees, and the package is
        ' lowercased.
        filesLocation = lblFilesLocation.Text.Trim
        Try
            If Not IO.Directory.Exists(filesLocation) Then
                MessageBox.Show(Me, "Error in files location", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        packageName = lblPackageName.Text.Trim.ToLower
        If packageName.Trim.Length = 0 Then
            MessageBox.Show(Me, "Enter package name", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        lbxProgress.Items.Clear()
        ProgressBar1.Minimum = 0
        ' One step for the helper, one per table, and one more per table when data is included.
        ' Example: 3 tables with data checked give a maximum of 7.
        ProgressBar1.Maximum = 1 + _
            (arrTablesToCreate.Count) + _
            IIf(chkIncludeData.Checked, (arrTablesToCreate.Count), 0)
        ProgressBar1.Value = 0

        UpdateProgress("NOTE: Tables without a primary key will be skiped from creating the classes")

        ' The helper is written before the class loop and counts as the first progress step.
        CreatedbHelper()
        ProgressBar1.Value += 1

        'CREATE ARRAY LIST
        For Each s As String In arrtablesWithUniquePK
            ' Re-merges the two lists into arrTablesToCreate; Contains keeps each table once and
            ' only appends tables not already there.
            If Not arrTablesToCreate.Contains(s) Then
                arrTablesToCreate.Add(s)
            End If
        Next

        'taables without unique PK
        For Each s As String In arrtablesWithoutUniqueWithPK
            If Not arrTablesToCreate.Contains(s) Then
                arrTablesToCreate.Add(s)
            End If
        Next

        CreateDataObjectClasses()


        ' Each insert style is tested separately, so every checked option writes its own code.
        If chkIncludeData.Checked Then
            'batch insert and populate
            If rdoContentValues.Checked Then CreateBatchInsertAsContentVaues()
            If rdoSQLFile.Checked Then CreateBatchInsertAsSQLFile()
            If rdoTransaction.Checked Then CreateBatchInsertAsTransaction()
        End If

        UpdateProgress("Completed creating files...")

    End Sub
#End Region

#Region "CREATE DATABASE OBJECT CLASSES"

    ''' <summary>
    ''' Writes one Java class per table in arrTablesToCreate to filesLocation as
    ''' cls_&lt;table&gt;.java. Each class has a header, a package line, a TBL_ constant,
    ''' column-name constants, private fields, then a getter and setter for every column. It relies
    ''' on dtFinalColumnSchema and dtPrimaryKeysCount from the last connect. Example: table notes
    ''' gives cls_notes.java with TBL_NOTES.
    ''' </summary>
    Public Sub CreateDataObjectClasses()
        For Each t As String In arrTablesToCreate
            Dim sb As New Text.StringBuilder
            ' Every ";" and a leading "package " are removed before the declaration is rebuilt. For
            ' example, "package com.example.mydb;" becomes "package com.example.mydb;".
            Dim packageNameDeclaration As String = "package " & Regex.Replace(packageName.Replace(";", ""), "^package\s+", "").ToLower & ";"

            sb.AppendLine(GetClassdetailsComment("cls_" & t))
            sb.AppendLine(packageNameDeclaration)
            sb.AppendLine(GetClassName(t))
            sb.AppendLine(JK("public") & " static final String " & "TBL_" & t.ToUpper & "=<SQ>" & t & "<SQ>;")

            sb.AppendLine(CB(0, 1, "Columns of table : " & t))
            dtFinalColumnSchema.DefaultView.Sort = "ORDINAL_POSITION ASC"
            dtFinalColumnSchema.DefaultView.RowFilter = "TABLE_NAME Like '" & t & "'"
            Dim PK_COUNT As Int32 = 0

            'Declare constants
            For Each dr As DataRow In dtPrimaryKeysCount.Rows
                If dr("TABLE_NAME") = t Then
                    PK_COUNT = CInt(dr("PK_COUNT"))
                    ' Rows is walked in the order the columns were added at connect, unaffected by
                    ' the DefaultView sort and filter above. This table-name test is therefore
                    ' what limits the loop to table t.
                    For Each drColumn As DataRow In dtFinalColumnSchema.Rows
                        If drColumn("TABLE_NAME") = t Then
                            ' Constants are emitted by key count. With one key, a PK-and-unique
                            ' column gets a constant named <TABLE>_ID, and a key that is not unique
                            ' (as in a WITHOUT ROWID table) one named after the column. With several
                            ' keys, every PK column gets one. Non-key columns, unique or not, always
                            ' get one.
                            Select Case PK_COUNT
                                Case 0
                                ' Example: for table notes, with a single key that is unique plus
                                ' a column title, this emits NOTES_ID for _ID and NOTES_TITLE for
                                ' title.
                                Case 1
                                    If drColumn("PRIMARY_KEY") = True AndAlso drColumn("UNIQUE") = True Then
                                        sb.AppendLine(JK("public") & "  static final String " & t.ToUpper & "_ID  = <SQ>_ID<SQ>;")
                                    ElseIf drColumn("PRIMARY_KEY") = True Then
                                        sb.AppendLine(JK("public") & "  static final String " & t.ToUpper & "_" & drColumn("COLUMN_NAME").ToString.ToUpper & " = <SQ>" & drColumn("COLUMN_NAME").ToString & "<SQ>;")
                                    End If
                                Case Is > 1
                                    If drColumn("PRIMARY_KEY") = True AndAlso drColumn("UNIQUE") = False Then
                                        sb.AppendLine(JK("public") & "  static final String " & t.ToUpper & "_" & drColumn("COLUMN_NAME").ToString.ToUpper & " = <SQ>" & drColumn("COLUMN_NAME").ToString & "<SQ>;")
                                    End If
                                    If drColumn("PRIMARY_KEY") = True AndAlso drColumn("UNIQUE") = True Then
                                        sb.AppendLine(JK("public") & "  static final String " & t.ToUpper & "_" & drColumn("COLUMN_NAME").ToString.ToUpper & " = <SQ>" & drColumn("COLUMN_NAME").ToString & "<SQ>;")
                                    End If
                            End Select
                            If drColumn("PRIMARY_KEY") = False Then
                                sb.AppendLine(JK("public") & "  static final String " & t.ToUpper & "_" & drColumn("COLUMN_NAME").ToString.ToUpper & " = <SQ>" & drColumn("COLUMN_NAME").ToString & "<SQ>;")
                            End If
                        End If
                    Next
                End If
            Next


            'SCHEMA DETIALS
            sb.AppendLine(CB(1, 1, "Declare Constants"))

            dtFinalColumnSchema.DefaultView.Sort = "ORDINAL_POSITION ASC"
            dtFinalColumnSchema.DefaultView.RowFilter = "TABLE_NAME Like '" & t & "'"

            'CREATE PRIVATE VARIABLES
            For Each dr As DataRow In dtPrimaryKeysCount.Rows
                If dr("TABLE_NAME") = t Then
                    PK_COUNT = CInt(dr("PK_COUNT"))

                    For Each drColumn As DataRow In dtFinalColumnSchema.Rows 'create all class variables
                        If drColumn("TABLE_NAME") = t Then
                            ' Fields follow the same rules as the constants. A single unique key
                            ' becomes the field _ID, and every other key and non-key column
                            ' becomes a field named after the column, typed by CDADCL from
                            ' DATA_TYPE.
                            Select Case PK_COUNT
                                Case 0
                                Case 1
                                    If drColumn("PRIMARY_KEY") = True AndAlso drColumn("UNIQUE") = True Then
                                        sb.AppendLine(PD(1) & JK("private") & " " & CDADCL(drColumn("DATA_TYPE").ToString) & " _ID;")
                                    ElseIf drColumn("PRIMARY_KEY") = True Then
                                        sb.AppendLine(PD(1) & JK("private") & " " & CDADCL(drColumn("DATA_TYPE").ToString) & " " & drColumn("COLUMN_NAME").ToString & ";")
                                    End If
                                Case Is > 1
                                    If drColumn("PRIMARY_KEY") = True AndAlso drColumn("UNIQUE") = False Then
                                        sb.AppendLine(PD(1) & JK("private") & " " & CDADCL(drColumn("DATA_TYPE").ToString) & " " & drColumn("COLUMN_NAME").ToString & ";")
                                    End If
                                    If drColumn("PRIMARY_KEY") = True AndAlso drColumn("UNIQUE") = True Then
                                        sb.AppendLine(PD(1) & JK("private") & " " & CDADCL(drColumn("DATA_TYPE").ToString) & " " & drColumn("COLUMN_NAME").ToString & ";")
                                    End If
                            End Select
                            If drColumn("PRIMARY_KEY") = False Then
                                sb.AppendLine(PD(1) & JK("private") & " " & CDADCL(drColumn("DATA_TYPE").ToString) & " " & drColumn("COLUMN_NAME").ToString & ";")
                            End If
                        End If
                    Next

                    'get all column names for getters and setters
                    For Each drColumn As DataRow In dtFinalColumnSchema.Rows
                        If drColumn("TABLE_NAME") = t Then
                            sb.AppendLine(CB(2, 1, "Value Getter for " & drColumn("COLUMN_NAME").ToString))
                            sb.AppendLine(GetGetters(drColumn("COLUMN_NAME").ToString, CDADCL(drColumn("DATA_TYPE").ToString)))

                            sb.AppendLine(CB(2, 1, "Value Setter for " & drColumn("COLUMN_NAME").ToString))
                            sb.AppendLine(GetSetters(drColumn("COLUMN_NAME").ToString, CDADCL(drColumn("DATA_TYPE").ToString)))

                        End If
                    Next
                End If
            Next
            ' One closing brace ends the generated text after the last setter.
            sb.AppendLine("}")

            ' Progress is reported only when WriteFile returns True, but the bar advances either
            ' way, keeping it in step with the maximum set in btnCreateFiles.
            If WriteFile(SQ(sb.ToString), IO.Path.Combine(filesLocation, "cls_" & t) & ".java") Then
                UpdateProgress("Created cls_" & t & ".java")
            End If
            sb.Length = 0
            ProgressBar1.Value += 1
        Next
    End Sub

#End Region

#Region "BUTTONS"
    ''' <summary>
    ''' The label is refreshed from packageName only when the dialog returns OK.
    ''' </summary>
    Private Sub btnPackageName_Click(sender As Object, e As EventArgs) Handles btnPackageName.Click
        Dim lf As New frmPackageName
        If lf.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblPackageName.Text = packageName
        End If
    End Sub

    Private Sub chkIncludeData_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludeData.CheckedChanged
        ' The insert options can be changed only while data is included.
        gpbDataInsert.Enabled = chkIncludeData.Checked
    End Sub

#End Region

#Region "CLEAR EVERYTHING"
    ''' <summary>
    ''' Resets connection state, progress, the grid binding, the key counts and the table lists.
    ''' dtFinalColumnSchema and arrTablesToCreate are cleared elsewhere, in btnConnect and
    ''' SetarrayLists.
    ''' </summary>
    Public Sub ClearEverythingBeforeReconnect()

        ProgressBar1.Value = 0
        lbxProgress.Items.Clear()
        dbConnected = False

        dgvUserTableColumns.DataSource = Nothing
        dtPrimaryKeysCount.Rows.Clear()
        arrtablesWithoutUniqueWithPK.Clear()
        arrtablesWithUniquePK.Clear()
        arrUserTableList.Clear()

        arrTablesToSkip.Clear()
        lstTables.Items.Clear()
    End Sub
#End Region

#Region "Update Progress"
    Private Sub nudDBVersion_ValueChanged(sender As Object, e As EventArgs) Handles nudDBVersion.ValueChanged
        ' Keeps dbVersion in step with the control; btnCreateFiles also reads it before writing.
        dbVersion = nudDBVersion.Value
    End Sub

    Public Sub UpdateProgress(ByVal strMessage As String)
        ' Adds a time-stamped line to the log. DoEvents then lets the list repaint while long work
        ' runs on the UI thread.
        lbxProgress.Items.Add(TimeOfDay & " -- " & strMessage & vbNewLine)
        Application.DoEvents()
    End Sub

#End Region

#Region "ABOUT and HELP"
    Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click
        frmAbout.ShowDialog()
    End Sub
#End Region

#Region "METHOD NOT AVAILABLE"
    Public Sub FunctionNotAvailable()
        MessageBox.Show(Me, "This function is not available in this version.", "Not available", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "TOOLTIP"
    ''' <summary>
    ''' Each button switches to its red background while the pointer moves over it and back to blue
    ''' when it leaves.
    ''' </summary>
    Private Sub btnChooseInputFile_MouseMove(sender As Object, e As MouseEventArgs) Handles btnChooseInputFile.MouseMove
        ChangeBGImageToRed(btnChooseInputFile)
    End Sub

    Private Sub btnChooseInputFile_MouseLeave(sender As Object, e As EventArgs) Handles btnChooseInputFile.MouseLeave
        ChangeBGImageToBlue(btnChooseInputFile)
    End Sub

    Private Sub btnConnect_MouseMove(sender As Object, e As MouseEventArgs) Handles btnConnect.MouseMove
        ChangeBGImageToRed(btnConnect)
    End Sub

    Private Sub btnConnect_MouseLeave(sender As Object, e As EventArgs) Handles btnConnect.MouseLeave
        ChangeBGImageToBlue(btnConnect)
    End Sub

    Private Sub btnCreateFiles_MouseMove(sender As Object, e As MouseEventArgs) Handles btnCreateFiles.MouseMove
        ChangeBGImageToRed(btnCreateFiles)
    End Sub

    Private Sub btnCreateFiles_MouseLeave(sender As Object, e As EventArgs) Handles btnCreateFiles.MouseLeave
        ChangeBGImageToBlue(btnCreateFiles)
    End Sub

    Private Sub btnPackageName_MouseMove(sender As Object, e As MouseEventArgs) Handles btnPackageName.MouseMove
        ChangeBGImageToRed(btnPackageName)
    End Sub

    Private Sub btnPackageName_MouseLeave(sender As Object, e As EventArgs) Handles btnPackageName.MouseLeave
        ChangeBGImageToBlue(btnPackageName)
    End Sub

    Private Sub btnSetFileLocation_MouseMove(sender As Object, e As MouseEventArgs) Handles btnSetFileLocation.MouseMove
        ChangeBGImageToRed(btnSetFileLocation)
    End Sub

    Private Sub btnSetFileLocation_MouseLeave(sender As Object, e As EventArgs) Handles btnSetFileLocation.MouseLeave
        ChangeBGImageToBlue(btnSetFileLocation)
    End Sub

    Private Sub btnAbout_MouseMove(sender As Object, e As MouseEventArgs) Handles btnAbout.MouseMove
        ChangeBGImageToRed(btnAbout)
    End Sub

    Private Sub btnAbout_MouseLeave(sender As Object, e As EventArgs) Handles btnAbout.MouseLeave
        ChangeBGImageToBlue(btnAbout)
    End Sub

#End Region

    Private Sub TSMSchema_Click(sender As Object, e As EventArgs) Handles TSMSchema.Click

    End Sub
End Class
