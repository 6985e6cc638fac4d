' Generates bulk-insert output for each table in U.arrTablesToCreate from a SQLite database. Each
' of the three Create functions reads all rows through GetdtData and writes one of three outputs:
' a Java class that inserts the rows with ContentValues, a text file of SQL INSERT statements, or
' a Java class that binds them into one compiled statement inside a transaction. Column order,
' type and autoincrement flags come from the shared U.dtFinalColumnSchema, whose rows for all
' tables are scanned and filtered by TABLE_NAME. String values are wrapped in <SQ> markers and
' NULLs may be written as <null>; both become a double quote and null only after a table's whole
' text is built. Each table that is written, or skipped for having no rows, advances
' frmMaster.ProgressBar1 by one.
Imports System.Text
Imports System.Data.SqlClient
Imports System.IO
Imports System.Uri
Imports System.Web
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Data.Common

Module modBatchInsert

    Public batchRowNumber As Boolean



    ''' <summary>
    ''' Builds the top of a generated Java file: a class comment, the package line and the imports
    ''' that kind of file needs. Only "CV" and "TRN" return text; "SQL" and any other type return
    ''' Nothing, and the SQL writer does not call this.
    ''' </summary>
    Public Function GetInsertFileHeader(ByVal fileType As String, tblName As String) As String
        Dim sb As New StringBuilder()


        Select Case fileType
            Case "CV"
                sb.AppendLine(U.GetClassdetailsComment("dbDataAsCV_" & tblName))
            Case "SQL"

            Case "TRN"
                sb.AppendLine(U.GetClassdetailsComment("dbDataAsTRN_" & tblName))
            Case Else

        End Select

        sb.AppendLine("")
        ' Semicolons are removed and a leading "package " is stripped before both are added back,
        ' so "package com.app.db;" and "com.app.db" both give "package com.app.db;".
        sb.AppendLine("package " & Regex.Replace(U.packageName.Replace(";", ""), "^package\s+", "") & ";")
        sb.AppendLine("")
        sb.AppendLine("")

        sb.AppendLine(U.CB(2, 0, "Get all the imports.."))
        sb.AppendLine("import android.database.sqlite.SQLiteDatabase;")

        ' The type is tested a second time because the imports differ: CV adds Context,
        ' ContentValues and ProgressDialog, while TRN adds SQLiteStatement and Context.
        Select Case fileType
            Case "CV"
                sb.AppendLine("import android.content.Context;")
                sb.AppendLine("import android.content.ContentValues;")
                sb.AppendLine("import android.app.ProgressDialog;;")
                Return sb.ToString
            Case "SQL"
                Return Nothing
            Case "TRN"
                sb.AppendLine("import android.database.sqlite.SQLiteStatement;")
                sb.AppendLine("import android.content.Context;")
                sb.AppendLine("")
                Return sb.ToString
            Case Else
                Return Nothing
        End Select


    End Function

    ''' <summary>
    ''' Reads every row of one table from a file with any of the four SQLite extensions that
    ''' connect opens; any other extension returns an empty table. Exceptions are swallowed, so a
    ''' failed read can come back empty, and callers then skip the table as having no data.
    ''' </summary>
    Public Function GetdtData(ByVal tblName As String) As DataTable
        Dim strSQL As String

        ' The table name is quoted as an SQLite identifier with embedded double quotes doubled, so
        ' a table named my"tbl is read as "my""tbl".
        strSQL = "SELECT * FROM """ & tblName.Replace("""", """""") & """;"
        Dim dt As New DataTable()

        ' Only the four SQLite extensions are handled; for any other U.dbExtn the Select falls
        ' through and the new, empty DataTable is returned.
        Select Case U.dbExtn
            Case ".db", ".db3", ".sqlite", ".sqlite3"

                ' U.dbFactory and U.dbConnection are shared fields that both this function and
                ' GetDataTable overwrite with a fresh connection on each call.
                U.dbFactory = DbProviderFactories.GetFactory("System.Data.SQLite")
                U.dbConnection = U.dbFactory.CreateConnection()
                U.dbConnection.ConnectionString = "Data Source=" & U.dbFullPath & ";Version=3;"
                If U.dbConnection Is Nothing Then U.dbConnection.Open()

                If Not U.dbConnection Is Nothing Then
                    Using U.dbConnection
                        Try

                            Dim cmd As DbCommand = U.dbConnection.CreateCommand()
                            cmd.CommandText = strSQL
                            cmd.CommandType = CommandType.Text

                            ' dt is reassigned to GetDataTable's result before Open runs, so if a
                            ' later statement in this Try throws, that table is what the caller
                            ' gets back. GetDataTable also replaces U.dbConnection with its own
                            ' connection.
                            dt = GetDataTable(strSQL)
                            U.dbConnection.Open()
                            Dim reader As DbDataReader = cmd.ExecuteReader()
                            dt.Load(reader)

                        Catch ex As Exception
                        End Try
                    End Using
                Else
                End If
        End Select

        Return dt
    End Function



    ''' <summary>
    ''' For each table with rows, writes dbData_AsCV_&lt;table&gt;.java. Its method opens the
    ''' database through the generated &lt;db&gt;_DataBaseHelper, begins a transaction, fills and
    ''' inserts one ContentValues per row, and returns whether every insert succeeded. Tables with
    ''' no rows are reported and skipped, and True is returned once every table is processed.
    ''' </summary>
    Public Function CreateBatchInsertAsContentVaues() As Boolean


        For Each tbl As String In U.arrTablesToCreate
            Dim sb As New StringBuilder()
            Dim sbFinal As New StringBuilder()


            ' The header is built for every table, but it is written out only when the table has
            ' rows.
            sbFinal.AppendLine(GetInsertFileHeader("CV", tbl))

            Dim dt As DataTable = GetdtData(tbl)

            If dt.Rows.Count > 0 Then

                sbFinal.AppendLine(U.CB(2, 1, "Bulk Insert method for " & tbl))
                sbFinal.AppendLine(U.CB(2, 2, "It is not recommnended to include bulk insert data in your application|Either place the db (with data) in the resources folder and copy while first run|Or download data from a remote server and update the db."))
                sbFinal.AppendLine(U.CB(2, 2, "Example usage of this:|" & "dbData_AsCV_" & tbl & " dbBkIn_" & tbl & ";" & _
                                          "|" & "dbBkIn_" & tbl & " =  " & U.JK("new") & "  dbData_AsCV_" & tbl & "();" & _
                                          "|" & "dbBkIn_" & tbl & ".insert_BULK_DATA_To_" & tbl.ToUpper & "(MainActivity.this);"))


                sbFinal.AppendLine(" " & U.JK("public") & "  class dbData_AsCV_" & tbl & "{")
                sbFinal.AppendLine(U.PD(1) & " " & U.JK("public") & "  boolean insert_BULK_DATA_To_" & tbl.ToUpper & "(Context context)")



                sbFinal.AppendLine(U.PD(1) & "{")
                sbFinal.AppendLine(U.PD(1))


                sbFinal.AppendLine(U.PD(1) & U.dbNameWithoutExtension & "_DataBaseHelper dbh;")
                sbFinal.AppendLine(U.PD(1) & "dbh =  " & U.JK("new") & "  " & U.dbNameWithoutExtension & "_DataBaseHelper(context);")
                sbFinal.AppendLine(U.PD(1) & "SQLiteDatabase db = dbh.getWritableDatabase();")
                sbFinal.AppendLine(U.PD(2) & "ContentValues cv;")
                sbFinal.AppendLine(U.PD(2) & "boolean inserted = true;")
                sbFinal.AppendLine(U.PD(2) & "db.beginTransaction();")


                ' One ContentValues block is emitted per data row, so the generated method grows
                ' with the row count: a table of 1,000 rows gives 1,000 insert calls in a single
                ' method.
                For Each dr As DataRow In dt.Rows
                    sbFinal.AppendLine(U.PD(2) & "cv =  " & U.JK("new") & "  ContentValues();")

                    ' The schema table holds the columns of all tables, so it is scanned in full
                    ' for each data row and filtered by TABLE_NAME. Autoincrement columns are left
                    ' out so the database assigns them.
                    For Each dr2 As DataRow In U.dtFinalColumnSchema.Rows
                        If dr2("TABLE_NAME") = tbl Then
                            If dr2("AUTOINCREMENT") = False Then
                                ' The result of U.CDADI is matched in lower case against int,
                                ' string and real; any other name is treated like string and
                                ' quoted.
                                Dim aType As String = U.CDADI(dr2("DATA_TYPE"))
                                Dim aData As String = String.Empty
                                ' A NULL value gets no put; an empty string is written as "".
                                If IsDBNull(dr.Item(dr2("ORDINAL_POSITION"))) Then
                                    aData = "<null>"
                                Else
                                    Select Case aType.ToLower
                                        Case "int"
                                            ' Values are fetched using ORDINAL_POSITION as the
                                            ' DataRow index, which relies on SELECT * returning
                                            ' columns in that order. Numbers are written with
                                            ' ToString as they stand, unquoted.
                                            aData = dr.Item(dr2("ORDINAL_POSITION")).ToString()
                                        Case "string"
                                            ' Quotes, backslashes and line breaks are escaped, so the
                                            ' value cannot end the Java string literal early.
                                            aData = "<SQ>" & U.EscapeJava(dr.Item(dr2("ORDINAL_POSITION")).ToString()) & "<SQ>"
                                        Case "real"
                                            aData = dr.Item(dr2("ORDINAL_POSITION")).ToString()
                                        Case Else
                                            aData = "<SQ>" & U.EscapeJava(dr.Item(dr2("ORDINAL_POSITION")).ToString()) & "<SQ>"
                                    End Select

                                    ' As in the helper's insert method, a column named _id is
                                    ' referenced without another underscore, e.g. table item gives
                                    ' cls_item.ITEM_ID; other columns give cls_item.ITEM_NAME.
                                    If dr2("COLUMN_NAME").ToString.ToLower = "_id" Then
                                        sbFinal.AppendLine(U.PD(2) & "cv.put(cls_" & tbl & "." & tbl.ToUpper & dr2("COLUMN_NAME").ToString.ToUpper & "," & aData & ");")
                                    Else
                                        sbFinal.AppendLine(U.PD(2) & "cv.put(cls_" & tbl & "." & tbl.ToUpper & "_" & dr2("COLUMN_NAME").ToString.ToUpper & "," & aData & ");")
                                    End If
                                End If


                            End If
                        End If

                        ' DoEvents runs once per schema row so the form keeps repainting and
                        ' updating progress while a long table is processed.
                        Application.DoEvents()


                    Next

                    ' db.insert returns -1 for a row that was not inserted.
                    sbFinal.AppendLine(U.PD(2) & "inserted &= db.insert(cls_" & tbl & ".TBL_" & tbl.ToUpper & ", null, cv) != -1;")


                Next


                ' The transaction is marked successful unconditionally, so rows that did insert
                ' are committed even when another failed; a failure shows only in the returned
                ' inserted flag.
                sbFinal.AppendLine(U.PD(1) & "db.setTransactionSuccessful();")
                sbFinal.AppendLine(U.PD(1) & "db.endTransaction();")
                sbFinal.AppendLine(U.PD(1) & U.JK("return") & " inserted;")
                sbFinal.AppendLine(U.PD(1) & "}")
                sbFinal.AppendLine(U.PD(0) & "}")

                ' Markers become real characters only now: <SQ>Bob<SQ> turns into "Bob" and <null>
                ' into null. StringBuilder.Replace returns the same builder, so sb and sbFinal
                ' hold one object.
                sb = sbFinal.Replace("<SQ>", Chr(34)).Replace("<null>", "null")

                ' The progress message and bar increment happen only when U.WriteFile reports
                ' success.
                If U.WriteFile(sb.ToString, Path.Combine(U.filesLocation, "dbData_AsCV_" & tbl & ".java")) Then
                    frmMaster.UpdateProgress("Created dbData_AsCV_" & tbl & ".java")
                    frmMaster.ProgressBar1.Value += 1
                End If
            Else
                frmMaster.UpdateProgress("Table " & tbl & " has no data skipping the table from creating data insert class..")
                frmMaster.ProgressBar1.Value += 1
            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' Writes dbData_AsSQL_&lt;table&gt;.txt with one INSERT statement per row, listing only
    ''' non-autoincrement columns. Values follow the same type split as the Java writers, but string
    ''' values have double quotes doubled instead of Java escapes, and NULLs become the literal
    ''' null. Returns True once every table is processed.
    ''' </summary>
    Public Function CreateBatchInsertAsSQLFile() As Boolean
        For Each tbl As String In U.arrTablesToCreate
            Dim sb As New StringBuilder()
            Dim sbFinal As New StringBuilder()

            Dim dt As DataTable = GetdtData(tbl)

            If dt.Rows.Count > 0 Then

                For Each dr As DataRow In dt.Rows
                    Dim strInsert As String = "INSERT INTO " & tbl & "("

                    For Each dr2 As DataRow In U.dtFinalColumnSchema.Rows
                        If dr2("TABLE_NAME") = tbl Then
                            If dr2("AUTOINCREMENT") = False Then
                                strInsert &= dr2("COLUMN_NAME") & ","
                            End If
                        End If
                    Next

                    ' Removes the comma after the last column, e.g. "INSERT INTO item(name,qty,"
                    ' becomes "INSERT INTO item(name,qty".
                    strInsert = strInsert.Substring(0, strInsert.Length - 1)
                    strInsert = strInsert & ") VALUES ("

                    ' This second pass visits the schema rows in the same order as the first, so
                    ' each value lines up with its column name.
                    For Each dr2 As DataRow In U.dtFinalColumnSchema.Rows
                        If dr2("TABLE_NAME") = tbl Then
                            If dr2("AUTOINCREMENT") = False Then
                                Dim aType As String = U.CDADI(dr2("DATA_TYPE"))
                                ' A NULL value is written as <null>, which becomes the SQL literal
                                ' null.
                                If IsDBNull(dr.Item(dr2("ORDINAL_POSITION"))) Then aType = "<null>"
                                Select Case aType.ToLower
                                    Case "<null>"
                                        strInsert = strInsert & "<null>,"
                                    Case "int"
                                        strInsert = strInsert & dr.Item(dr2("ORDINAL_POSITION")).ToString() & ","
                                    Case "string"
                                        ' Embedded double quotes are doubled, so a"b is written as
                                        ' <SQ>a""b<SQ> and ends up as "a""b".
                                        strInsert = strInsert & "<SQ>" & dr.Item(dr2("ORDINAL_POSITION")).ToString().Replace(Chr(34), Chr(34) & Chr(34)) & "<SQ>,"
                                    Case "real"
                                        strInsert = strInsert & dr.Item(dr2("ORDINAL_POSITION")).ToString() & ","
                                    Case Else
                                        strInsert = strInsert & "<SQ>" & dr.Item(dr2("ORDINAL_POSITION")).ToString().Replace(Chr(34), Chr(34) & Chr(34)) & "<SQ>,"
                                End Select
                            End If
                        End If
                    Next
                    ' Trims the last value's comma before closing, giving e.g. INSERT INTO
                    ' item(name,qty) VALUES ("Bob",3);
                    strInsert = strInsert.Substring(0, strInsert.Length - 1)
                    strInsert = strInsert & ");"
                    sbFinal.AppendLine(U.PD(1) & strInsert)

                Next


                ' A NULL qty was written as <null>, so it turns into VALUES ("Bob",null) here.
                sb = sbFinal.Replace("<SQ>", Chr(34)).Replace("<null>", "null")

                If U.WriteFile(sb.ToString, Path.Combine(U.filesLocation, "dbData_AsSQL_" & tbl & ".txt")) Then
                    frmMaster.UpdateProgress("Created dbData_AsSQL_" & tbl & ".txt")
                    frmMaster.ProgressBar1.Value += 1
                End If
            Else
                frmMaster.UpdateProgress("Table " & tbl & " has no data skipping the table from creating data insert class..")
                frmMaster.ProgressBar1.Value += 1
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes dbDataAsTRN_&lt;table&gt;.java. Its method compiles one INSERT with a ? per
    ''' non-autoincrement column, then, for each row, binds values by type, executes and clears the
    ''' bindings, all inside one transaction. The class text is started before the row count is
    ''' checked, but for a table with no rows the text is discarded, the skip is reported and no
    ''' file is written.
    ''' </summary>
    Public Function CreateBatchInsertAsTransaction() As Boolean
        For Each tbl As String In U.arrTablesToCreate
            U.dtFinalColumnSchema.DefaultView.Sort = "ORDINAL_POSITION ASC"
            ' Single quotes are doubled for the RowFilter expression, so a table named o'brien
            ' filters as 'o''brien'.
            U.dtFinalColumnSchema.DefaultView.RowFilter = "TABLE_NAME Like '" & tbl.Replace("'", "''") & "'"
            Dim sb As New StringBuilder()
            Dim sbFinal As New StringBuilder()
            sbFinal.AppendLine(GetInsertFileHeader("TRN", tbl))

            Dim dt As DataTable = GetdtData(tbl)
            sbFinal.AppendLine(" " & U.JK("public") & "  class dbDataAsTRN_" & tbl & "{")
            sbFinal.AppendLine(U.CB(2, 1, "Bulk Insert method for " & tbl))
            sbFinal.AppendLine(U.CB(2, 2, "It is not recommnended to include bulk insert data in your application|Either place the db (with data) in the resources folder and copy while first run|Or download data from a remote server and update the db."))
            sbFinal.AppendLine(U.CB(2, 2, "Example usage of this:|" & "dbDataAsTRN_" & tbl & " dbBkIn_" & tbl & ";" & _
                                      "|" & "dbBkIn_" & tbl & " =  " & U.JK("new") & "  dbDataAsTRN_" & tbl & "();" & _
                                      "|" & "dbBkIn_" & tbl & ".insert_BULK_DATA_To_" & tbl.ToUpper & "(MainActivity.this);"))

            ' Unlike the ContentValues version, the generated method does not open the database
            ' itself; the caller passes an open db.
            sbFinal.AppendLine(U.PD(1) & " " & U.JK("public") & "  boolean insert_BULK_DATA_To_" & tbl.ToUpper & "(Context context, SQLiteDatabase db)")
            sbFinal.AppendLine(U.PD(1) & "{")
            sbFinal.AppendLine(U.PD(1))
            ' Produces e.g. String strSQLInsert = "INSERT INTO item(name,qty) VALUES (?,?);"; once
            ' the <SQ> markers are replaced.
            Dim strInsert As String = "String strSQLInsert = <SQ>INSERT INTO " & tbl & "("

            For Each dr2 As DataRow In U.dtFinalColumnSchema.Rows
                If dr2("TABLE_NAME") = tbl Then
                    If dr2("AUTOINCREMENT") = False Then
                        strInsert &= dr2("COLUMN_NAME") & ","
                    End If
                End If
            Next

            strInsert = strInsert.Substring(0, strInsert.Length - 1)
            strInsert = strInsert & ") VALUES ("

            ' One ? is added per column taken in the first pass, so the placeholder count matches
            ' the column list.
            For Each dr2 As DataRow In U.dtFinalColumnSchema.Rows
                If dr2("TABLE_NAME") = tbl Then
                    If dr2("AUTOINCREMENT") = False Then
                        strInsert = strInsert & "?,"
                    End If
                End If
            Next

            strInsert = strInsert.Substring(0, strInsert.Length - 1)
            strInsert = strInsert & ");<SQ>;"
            sbFinal.AppendLine(U.PD(1) & strInsert)



            sbFinal.AppendLine(U.PD(1) & "db.beginTransaction();")
            sbFinal.AppendLine(U.PD(1) & "SQLiteStatement stmt = db.compileStatement(strSQLInsert);")


            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows

                    ' rowNumber is the bind index. It restarts at 0 for each data row and is
                    ' incremented before use, so the first column binds at 1, matching
                    ' SQLiteStatement's 1-based indexes and the order of the ? list.
                    Dim rowNumber As Integer = 0

                    For Each dr2 As DataRow In U.dtFinalColumnSchema.Rows
                        If dr2("TABLE_NAME") = tbl Then
                            If dr2("AUTOINCREMENT") = False Then
                                rowNumber += 1
                                Dim aType As String = U.CDADI(dr2("DATA_TYPE"))
                                ' A NULL value is bound with bindNull, as the content-values
                                ' writer leaves it out.
                                If IsDBNull(dr.Item(dr2("ORDINAL_POSITION"))) Then aType = "<null>"
                                Select Case aType.ToLower
                                    Case "<null>"
                                        sbFinal.AppendLine(U.PD(1) & "stmt.bindNull(" & rowNumber & ");")
                                    Case "int"
                                        sbFinal.AppendLine(U.PD(1) & "stmt.bindLong(" & rowNumber & "," & dr.Item(dr2("ORDINAL_POSITION")).ToString() & ");")
                                    Case "string"
                                        sbFinal.AppendLine(U.PD(1) & "stmt.bindString(" & rowNumber & ",<SQ>" & U.EscapeJava(dr.Item(dr2("ORDINAL_POSITION")).ToString()) & "<SQ>);")
                                    Case "real"
                                        sbFinal.AppendLine(U.PD(1) & "stmt.bindDouble(" & rowNumber & "," & dr.Item(dr2("ORDINAL_POSITION")).ToString() & ");")
                                    Case Else
                                        ' Unknown types are bound as strings, as the other two
                                        ' writers quote them.
                                        sbFinal.AppendLine(U.PD(1) & "stmt.bindString(" & rowNumber & ",<SQ>" & U.EscapeJava(dr.Item(dr2("ORDINAL_POSITION")).ToString()) & "<SQ>);")
                                End Select
                            End If
                        End If
                    Next

                    ' clearBindings after each execute resets every parameter, so a value from one
                    ' row cannot carry over into the next.
                    sbFinal.AppendLine(U.PD(1) & "stmt.execute();")

                    sbFinal.AppendLine(U.PD(1) & "stmt.clearBindings();")
                    sbFinal.AppendLine("")

                Next

                sbFinal.AppendLine(U.PD(1) & "db.setTransactionSuccessful();")
                sbFinal.AppendLine(U.PD(1) & "db.endTransaction();")
                ' The generated method returns true whenever it reaches its end, as the emitted
                ' code does not inspect execute results.
                sbFinal.AppendLine(U.PD(1) & U.JK("return") & " " & U.JK("true") & ";")
                sbFinal.AppendLine(U.PD(1) & "}")
                sbFinal.AppendLine(U.PD(0) & "}")



                ' Only <SQ> changes here in practice, since NULLs were emitted as bindNull calls
                ' rather than as <null> text.
                sb = sbFinal.Replace("<SQ>", Chr(34)).Replace("<null>", "null")
                If U.WriteFile(sb.ToString, Path.Combine(U.filesLocation, "dbDataAsTRN_" & tbl & ".java")) Then
                    frmMaster.UpdateProgress("Created dbDataAsTRN_" & tbl & ".java")
                    frmMaster.ProgressBar1.Value += 1
                End If
            Else
                frmMaster.UpdateProgress("Table " & tbl & " has no data skipping the table from creating data insert class..")
                frmMaster.ProgressBar1.Value += 1
            End If

        Next
        Return True
    End Function

    ''' <summary>
    ''' Opens a new SQLite connection to U.dbFullPath, stores it in the shared U.dbConnection, runs
    ''' sql and loads the rows into a DataTable. The Using block disposes that connection on exit,
    ''' and any exception is swallowed, so a failing query returns an empty or partly filled table.
    ''' </summary>
    Public Function GetDataTable(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        U.dbFactory = DbProviderFactories.GetFactory("System.Data.SQLite")
        U.dbConnection = U.dbFactory.CreateConnection()
        U.dbConnection.ConnectionString = "Data Source=" & U.dbFullPath & ";Version=3;"
        If U.dbConnection Is Nothing Then U.dbConnection.Open()
        If Not U.dbConnection Is Nothing Then
            Using U.dbConnection
                Try

                    Dim cmd As DbCommand = U.dbConnection.CreateCommand()
                    cmd.CommandText = sql
                    cmd.CommandType = CommandType.Text

                    U.dbConnection.Open()
                    Dim reader As DbDataReader = cmd.ExecuteReader()
                    dt.Load(reader)

                    While (reader.Read())
                    End While


                Catch ex As Exception
                End Try
            End Using
        Else
        End If
        Return dt
    End Function

End Module
