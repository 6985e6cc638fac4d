''' <summary>
''' Generates the Java source of an Android SQLiteOpenHelper subclass from the table and column
''' schema held in U, and writes it out as one .java file. CreatedbHelper calls the section builders
''' in a fixed order. The header opens the class body, and that body stays open through the
''' CREATE_TBL_ constants, the drop helper, the constructor, onCreate, onUpgrade, the per-table
''' insert, query, update and delete methods and the generic helpers, until CreatedbHelper appends
''' the closing brace. Every per-table builder walks U.dtFinalColumnSchema and filters its rows by
''' TABLE_NAME. Only tables in one of the two primary-key lists get methods. The unique-key list and
''' the several-column list produce differently shaped update and delete methods. The emitted Java
''' refers to cls_ classes through their TBL_ and column constants and their Get and Set methods, so
''' every name built here must match those classes exactly.
''' </summary>
Module moddbHelper

    ''' <summary>
    ''' dbHelperName follows U.dbNameWithoutExtension. dbName is initialised once, so a later
    ''' change to U.dbNameWithoutExtension is not picked up by it.
    ''' </summary>
    Public Function dbHelperName() As String
        Return U.dbNameWithoutExtension & "_DataBaseHelper"
    End Function
    Public dbName As String = U.dbNameWithoutExtension & "db"

    ''' <summary>A table in neither key list gets no cls_ class and no CREATE_TBL_ constant.</summary>
    Function HasPrimaryKey(ByVal table As String) As Boolean
        ' Matching is by exact string. The insert, query, onCreate and onUpgrade builders all skip
        ' a table for which this returns False.
        Return U.arrtablesWithUniquePK.Contains(table) OrElse U.arrtablesWithoutUniqueWithPK.Contains(table)
    End Function

    ''' <summary>
    ''' The call order below is the layout of the generated class. The header leaves the class body
    ''' open and the final "}" closes it, so every section between them becomes a class member.
    ''' </summary>
    Sub CreatedbHelper()
        Dim SB As New Text.StringBuilder
        SB.AppendLine(CreateHeaderOfDataBasehelper())
        SB.AppendLine(CreateCreateTableSQL())
        SB.AppendLine(CreateDropTableStatements())
        SB.AppendLine(CreateDbHelperSuper())
        SB.AppendLine(CreateDbOnCreate())
        SB.AppendLine(CreateDbHelperOnUpgrade())
        SB.AppendLine(CreateDataInsertStatements())
        SB.AppendLine("//...........................End of data insert methods..................................")
        SB.AppendLine(GetAllDataMethod())
        SB.AppendLine("//...........................End of get all data methods..................................")
        SB.AppendLine(CreateGetSelectedDataAsCursorMethod())
        SB.AppendLine("//...........................End of get selected data methods..................................")
        SB.AppendLine(CreateUpdateRecordsFunction())
        SB.AppendLine("//...........................End of get selected data As method..................................")
        SB.AppendLine(CreateGetSelectedDataAsClassMethod())
        SB.AppendLine("//...........................End of data update methods..................................")
        SB.AppendLine(CreateDeleteRecordMethod())
        SB.AppendLine("//...........................End of data delete methods..................................")
        SB.AppendLine(CreateMethodFetchDataFromTableAsArrayList)
        SB.AppendLine(GetCountOfRecords())
        SB.AppendLine("}")

        ' Each section builds its text with <SQ> markers in it. The assembled text goes through
        ' U.SQ once here, before it is written.
        Dim filedataStr As String = U.SQ(SB.ToString)
        ' The file name and the public class name declared in the header both come from
        ' dbHelperName, and Java requires them to match.
        Dim filePath As String = IO.Path.Combine(U.filesLocation, dbHelperName & ".java")
        U.WriteFile(filedataStr, filePath)
        ' The progress message is reported only after U.WriteFile has returned.
        frmMaster.UpdateProgress("Created " & dbHelperName & ".java")
    End Sub

    ''' <summary>
    ''' Emits everything that precedes the class members: the class comment, the usage block, the
    ''' package line, the imports, and the class opening with its name and version constants.
    ''' </summary>
    Function CreateHeaderOfDataBasehelper() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(U.GetClassdetailsComment(U.dbNameWithoutExtension & "_DataBaseHelper"))
        sb.AppendLine("")
        ' The usage block comes before the package declaration, which Java allows because it is a
        ' comment.
        sb.Append(HowtoCalldbHelper)
        ' ";" and a leading "package " are removed first, so "com.example.app" and "package
        ' com.example.app;" both give one declaration.
        Dim PackageStr As String = "package " & Regex.Replace(U.packageName.Replace(";", ""), "^package\s+", "") & ";"
        sb.AppendLine(PackageStr)
        sb.AppendLine("")
        sb.AppendLine("")
        sb.AppendLine(U.CB(0, 1, "Get all the Imports.."))
        sb.AppendLine("import android.content.Context;")
        sb.AppendLine("import android.database.sqlite.SQLiteDatabase;")
        sb.AppendLine("import android.database.sqlite.SQLiteOpenHelper;")
        sb.AppendLine("import android.content.ContentValues;")
        sb.AppendLine("import android.database.Cursor;")
        sb.AppendLine("import android.database.DatabaseUtils;")
        sb.AppendLine("import java.util.ArrayList;")
        sb.AppendLine("//..............................................")
        ' The "{" opened here is closed by the final "}" that CreatedbHelper appends, not inside
        ' this function.
        sb.AppendLine(U.JK("public") & " " & U.JK("class") & " " & dbHelperName & " extends SQLiteOpenHelper {")
        sb.AppendLine(U.CB(1, 1, "DataBase Name"))
        sb.AppendLine(U.PD(1) & " " & U.JK("public") & " " & U.JK("static") & " final String DATABASE_NAME = <SQ>" & U.dbNameOnly & "<SQ>; ")
        sb.AppendLine(U.CB(0, 1, "DataBase Version"))
        ' SQLiteOpenHelper compares this number with the version stored in the database file and
        ' calls onUpgrade when the stored version is lower. Raising U.dbVersion therefore triggers
        ' the drop-and-recreate code generated further down.
        sb.AppendLine(U.PD(1) & " " & U.JK("public") & " " & U.JK("static") & " final int DATABASE_VERSION = " & U.dbVersion & ";")

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits one CREATE_TBL_ string constant per keyed table. Part 1 writes each key inline as a
    ''' column constraint. Part 2 lists the column definitions and then adds a separate PRIMARY KEY
    ''' clause. Columns appear in the row order of U.dtFinalColumnSchema.
    ''' </summary>
    Function CreateCreateTableSQL() As String
        Dim sb As New Text.StringBuilder
        '' Part 1 : Tables with a primary key of one column
        For Each nextTable As String In U.arrtablesWithUniquePK
            sb.AppendLine(U.CB(1, 1, "create table SQL statement for table : " & nextTable))
            Dim createStr As String = String.Empty
            createStr = createStr & U.JK("public") & " static final String CREATE_TBL_" & nextTable.ToUpper & " = <SQ>CREATE TABLE <SQ> + cls_" & nextTable & ".TBL_" & nextTable.ToUpper & " + <SQ>(<SQ>" & vbCrLf

            ' Every schema row is visited for every table. The fragments are computed for all
            ' rows, but only rows whose TABLE_NAME matches are appended.
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                Dim nullstr As String = IIf(rowField.Item("IS_NULLABLE") = True, "", " NOT NULL")
                Dim primareKeyStr As String = String.Empty
                Dim autoincrementstr = String.Empty
                Dim uniqueStr = String.Empty
                Dim defaultvalueStr = String.Empty
                Dim emptySpace = String.Empty

                primareKeyStr = IIf(rowField.Item("PRIMARY_KEY") = True, " PRIMARY KEY", "")
                autoincrementstr = IIf(rowField.Item("AUTOINCREMENT") = True, " AUTOINCREMENT", "")
                uniqueStr = IIf(rowField.Item("UNIQUE") = True, " UNIQUE", "")
                ' Any non-empty COLUMN_DEFAULT text is copied after DEFAULT exactly as stored. A
                ' DBNull default gives an empty string from ToString, so no DEFAULT clause is
                ' emitted.
                defaultvalueStr = IIf(rowField.Item("COLUMN_DEFAULT").ToString <> String.Empty, " DEFAULT " & rowField.Item("COLUMN_DEFAULT").ToString, "")
                ' Each fragment already starts with its own space, so the extra space added here
                ' leaves double spaces, which the Replace below collapses. Example: a NOT NULL
                ' TEXT column gives "TEXT" & " " & " NOT NULL", which becomes "TEXT NOT NULL".
                emptySpace = IIf((nullstr.Length + primareKeyStr.Length + autoincrementstr.Length + uniqueStr.Length) = 0, "", " ")

                ' A column that is both PRIMARY_KEY and UNIQUE is referenced through the constant
                ' T_ID rather than T_COLUMN. Example: table person with unique key pid gives
                ' cls_person.PERSON_ID, while its column name gives cls_person.PERSON_NAME.
                Dim colName As String = IIf(rowField.Item("PRIMARY_KEY") = True AndAlso rowField.Item("UNIQUE") = True, "cls_" & nextTable & "." & nextTable.ToUpper & "_ID", "cls_" & nextTable & "." & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper)
                If rowField.Item("TABLE_NAME") = nextTable Then
                    createStr = createStr & U.PD(3) & " + " & colName & " + <SQ> " & U.CDATC(rowField.Item("DATA_TYPE").ToString) & emptySpace & nullstr & primareKeyStr & autoincrementstr & uniqueStr & defaultvalueStr & ",<SQ>" & vbCrLf
                End If
            Next
            ' Collapses the doubled spaces left by the fragments. This runs before the trailing
            ' characters are cut, so the length of the ending being removed does not change.
            createStr = createStr.Replace("  ", " ")
            ' Each column line ends with ",<SQ>" and a line break, 7 characters in all. Cutting 7
            ' removes only the last column's comma, and the next line closes the statement with
            ' ");".
            createStr = createStr.Substring(0, createStr.Length - 7)
            createStr = createStr & "<SQ>" & vbCrLf & U.PD(3) & "+ <SQ>);<SQ>;"
            sb.AppendLine(createStr)
            ' Only this first part removes its tables from U.arrTablesToCreate, once their
            ' statement has been emitted.
            U.arrTablesToCreate.Remove(nextTable)
        Next

        '' Part 2 : Tables with a primary key of several columns
        For Each nextTable As String In U.arrtablesWithoutUniqueWithPK
            sb.AppendLine(U.CB(1, 1, "create table SQL statement for table : " & nextTable))
            Dim createStr As String = String.Empty
            createStr = createStr & " " & U.JK("public") & "  static final String CREATE_TBL_" & nextTable.ToUpper & " = <SQ>CREATE TABLE <SQ> + cls_" & nextTable & ".TBL_" & nextTable.ToUpper & " + <SQ>(<SQ>" & vbCrLf

            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    Dim nullstr As String = IIf(rowField.Item("IS_NULLABLE") = True, "", " NOT NULL")
                    Dim autoincrementstr As String = IIf(rowField.Item("AUTOINCREMENT") = True, " AUTOINCREMENT", "")
                    Dim uniqueStr As String = IIf(rowField.Item("UNIQUE") = True, " UNIQUE", "")
                    Dim defaultvalueStr As String = IIf(rowField.Item("COLUMN_DEFAULT").ToString <> String.Empty, " DEFAULT " & rowField.Item("COLUMN_DEFAULT").ToString, "")
                    Dim emptySpace As String = IIf((nullstr.Length + autoincrementstr.Length + uniqueStr.Length) = 0, "", " ")

                    Dim colName As String = IIf(rowField.Item("PRIMARY_KEY") = True AndAlso rowField.Item("UNIQUE") = True, "cls_" & nextTable & "." & nextTable.ToUpper & "_ID", "cls_" & nextTable & "." & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper)
                    ' Unlike Part 1, no PRIMARY KEY text is put on the column. The keys are
                    ' collected into a separate clause below. Each line ends with " , <SQ>" and a
                    ' line break, 9 characters.
                    createStr = createStr & U.PD(3) & " + " & colName & " + <SQ> " & U.CDATC(rowField.Item("DATA_TYPE")) & emptySpace & nullstr & autoincrementstr & uniqueStr & defaultvalueStr & " , <SQ>" & vbCrLf

                End If
            Next
            ' Cutting 7 of those 9 characters keeps " ," after the last column, so after "<SQ>" is
            ' appended, the list ends in a comma that separates it from the PRIMARY KEY clause
            ' that follows.
            createStr = createStr.Substring(0, createStr.Length - 7)
            createStr = createStr & "<SQ>"
            sb.AppendLine(createStr)
            createStr = createStr.Substring(0, createStr.Length - 3)
            Dim hasPrimaryKey As Boolean = False
            Dim PrimaryKeyString As String = String.Empty
            ' Both branches append the same text, so every PRIMARY_KEY column of the table joins
            ' the clause, unique or not, in schema row order.
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then

                    If rowField.Item("PRIMARY_KEY") = True AndAlso rowField.Item("UNIQUE") = True Then
                        hasPrimaryKey = True
                        PrimaryKeyString = PrimaryKeyString & "+  cls_" & nextTable & "." & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper & " + <SQ> ,<SQ>" & vbCrLf

                    ElseIf rowField.Item("PRIMARY_KEY") = True AndAlso rowField.Item("UNIQUE") = False Then
                        hasPrimaryKey = True
                        PrimaryKeyString = PrimaryKeyString & "+  cls_" & nextTable & "." & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper & " + <SQ> ,<SQ>" & vbCrLf

                    End If
                End If
            Next
            If hasPrimaryKey = True Then
                ' Each key entry ends with " + <SQ> ,<SQ>" and a line break, 15 characters in all,
                ' so cutting 15 removes only the separator after the last key column. With keys A
                ' and B the clause reads A, then " ,", then B. It closes its own parenthesis and the
                ' table's.
                PrimaryKeyString = PrimaryKeyString.Substring(0, PrimaryKeyString.Length - 15)
                sb.AppendLine("+ <SQ> PRIMARY KEY ( <SQ> + " & PrimaryKeyString & vbCrLf & "+ <SQ>));<SQ>;")

            Else
                PrimaryKeyString = PrimaryKeyString.Substring(0, PrimaryKeyString.Length - 15)
                sb.AppendLine("+ <SQ>);<SQ>;")
            End If

        Next
        ' Applied to the whole section. "+ +" comes from the clause's opening "<SQ> + " meeting
        ' the entry's leading "+". Example: "( <SQ> + +  cls_T.T_A" becomes "( <SQ> +  cls_T.T_A",
        ' and the space collapse then gives "( <SQ> + cls_T.T_A".
        Return sb.ToString.Replace("+ +", "+").Replace("  ", " ")

    End Function

    ''' <summary>
    ''' Emits getDropTableSQL, which the generated onUpgrade calls once for each keyed table.
    ''' </summary>
    Function CreateDropTableStatements() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(U.CB(1, 1, "drop table method for any given table"))
        sb.AppendLine(U.JK("public") & " String getDropTableSQL(String tblName) {")
        ' IF EXISTS keeps the drop from failing when the table is missing in the database being
        ' upgraded.
        sb.AppendLine(U.PD(1) & U.JK("return") & "  <SQ>DROP TABLE IF EXISTS <SQ> + tblName +<SQ>;<SQ>;")
        sb.AppendLine("}")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits the constructor. It passes the class's DATABASE_NAME and DATABASE_VERSION constants to
    ''' SQLiteOpenHelper, with null as the cursor factory.
    ''' </summary>
    Function CreateDbHelperSuper() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(U.CB(1, 1, "Database Helper Super constructor"))
        ' A Java constructor must carry the class name. This text is built the same way as
        ' dbHelperName, so it matches the declaration in the header.
        sb.AppendLine(U.PD(1) & " " & U.JK("public") & "  " & U.dbNameWithoutExtension & "_DataBaseHelper(Context context) ")
        sb.AppendLine(U.PD(1) & "{")
        sb.AppendLine(U.PD(3) & "super(context, DATABASE_NAME, null, DATABASE_VERSION);")
        sb.AppendLine(U.PD(1) & "}")
        Return sb.ToString
    End Function

    Function CreateDbOnCreate() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(U.CB(1, 1, "OnCreate method"))
        sb.AppendLine(U.PD(1) & "@Override")
        sb.AppendLine(U.PD(1) & " " & U.JK("public") & "  void onCreate(SQLiteDatabase db) ")
        sb.AppendLine(U.PD(1) & "{")

        ' Only a table in one of CreateCreateTableSQL's two lists has a CREATE_TBL_ constant; a
        ' table without a primary key is left out here and below.
        For Each nextTable As String In U.arrUserTableList
            If Not HasPrimaryKey(nextTable) Then Continue For
            ' Tables are created in the order of U.arrUserTableList.
            sb.AppendLine(U.PD(3) & "db.execSQL(CREATE_TBL_" & nextTable.ToUpper & ");")
        Next

        sb.AppendLine(U.PD(1) & "}")

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits onUpgrade. It drops every keyed table and then calls onCreate, so an upgrade rebuilds
    ''' the schema and discards all existing rows.
    ''' </summary>
    Function CreateDbHelperOnUpgrade() As String
        Dim sb As New Text.StringBuilder

        sb.AppendLine(U.CB(1, 1, "OnUpgrade method"))
        sb.AppendLine(U.PD(1) & "@Override")
        sb.AppendLine(U.PD(1) & " " & U.JK("public") & "  void onUpgrade(SQLiteDatabase db, int oldVersion, int newVersion)")
        sb.AppendLine(U.PD(1) & "{")

        For Each table_name As String In U.arrUserTableList
            If Not HasPrimaryKey(table_name) Then Continue For

            sb.AppendLine(U.PD(2) & "db.execSQL(getDropTableSQL(cls_" & table_name & ".TBL_" & table_name.ToUpper & "));")
        Next
        ' onCreate must run after all the drops, because its CREATE TABLE statements carry no IF
        ' NOT EXISTS.
        sb.AppendLine(U.PD(2) & "onCreate(db);")
        sb.AppendLine(U.PD(1) & "}")
        Return sb.ToString

    End Function

    ''' <summary>
    ''' Emits one insert_T method per keyed table. The method copies each non-autoincrement field of
    ''' the cls_ object into ContentValues and reports success as a boolean.
    ''' </summary>
    Function CreateDataInsertStatements() As String
        Dim sb As New Text.StringBuilder
        For Each nextTable As String In U.arrUserTableList
            If Not HasPrimaryKey(nextTable) Then Continue For
            sb.AppendLine(U.CB(1, 1, "Insert SQL statement for " & nextTable))
            sb.AppendLine(U.PD(1) & " " & U.JK("public") & "  boolean insert_" & nextTable.ToUpper & "(cls_" & nextTable & " c_" & nextTable & ")")
            sb.AppendLine(U.PD(1) & "{")
            sb.AppendLine(U.PD(1) & "SQLiteDatabase db = this.getWritableDatabase();")
            sb.AppendLine(U.PD(1) & "ContentValues cv = " & U.JK("new") & " ContentValues();")
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    ' Autoincrement columns are left out of the values, so SQLite assigns them.
                    If rowField.Item("AUTOINCREMENT") = False Then
                        ' A column named _id, in any case, joins directly to the table prefix.
                        ' Example: table note gives NOTE_ID for _id and NOTE_TITLE for title. The
                        ' getter keeps the column's stored spelling, as in Gettitle().
                        If rowField.Item("COLUMN_NAME").ToString.ToLower = "_id" Then
                            sb.AppendLine(U.PD(2) & "cv.put(" & "cls_" & nextTable & "." & nextTable.ToUpper & rowField.Item("COLUMN_NAME").ToString.ToUpper & ", c_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "());")
                        Else
                            sb.AppendLine(U.PD(2) & "cv.put(" & "cls_" & nextTable & "." & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper & ", c_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "());")
                        End If
                    End If
                End If
            Next
            ' db.insert returns -1 when the row was not inserted, as on a constraint violation.
            sb.AppendLine(U.PD(1) & "long rowId = db.insert(cls_" & nextTable & ".TBL_" & nextTable.ToUpper & ", null, cv);")
            sb.AppendLine(U.PD(1) & U.JK("return") & " rowId != -1;")
            sb.AppendLine(U.PD(1) & "}")
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits a generic method that returns every row and column of the named table. The table name
    ''' is joined into the statement text rather than passed as a bound argument.
    ''' </summary>
    Function GetAllDataMethod() As String
        Dim sb As New Text.StringBuilder

        sb.AppendLine(U.CB(1, 2, "Method To " & U.JK("Return") & " a cursor Object With all rows from any table|How To use from MainActivity|===============|" & dbHelperName & " dbh;|dbh = " & U.JK("New") & " " & dbHelperName & "(MainActivity.this);|Cursor c = dbh.getAllData_From_Any_Table(<SQ>YOUR_TABLE_NAME<SQ>;"))
        sb.AppendLine(U.PD(1) & U.JK("public") & " Cursor getAllData_From_Any_Table(String tblName) {")
        sb.AppendLine(U.PD(1) & "SQLiteDatabase db = this.getWritableDatabase();")
        sb.AppendLine(U.PD(1) & U.JK("return") & " db.rawQuery(<SQ>SELECT * FROM <SQ> +  tblName ," & U.JK("null") & ");")
        sb.AppendLine(U.PD(1) & "}")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The javadoc block is written once, ahead of all the per-table methods, and explains the
    ''' local variables each of those methods declares.
    ''' </summary>
    Private Function CreateGetSelectedDataAsCursorMethod() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine("/**")
        sb.AppendLine("Method to return a cursor object from a given table")
        sb.AppendLine("tblName = the name of the table")
        sb.AppendLine("colsToReturn = List columns (separated by comma) to be returned in the query, passing null will return all the coulmns")
        sb.AppendLine("strWhere = filter for the selection of data, null will select all data.")
        sb.AppendLine("selectionArgs = Replaces '?' in the whereClause with the values given here")
        sb.AppendLine("groupBy = Filter for grouping the column - null will not do any grouping")
        sb.AppendLine("having = Filter for group - null will not filter the group")
        sb.AppendLine("sortBy = sortBy column either ASC or DESC")
        sb.AppendLine("*/")

        For Each nextTable As String In U.arrUserTableList
            If Not HasPrimaryKey(nextTable) Then Continue For
            sb.AppendLine(U.CB(1, 2, "Method to " & U.JK("Return") & " a cursor object with selected rows from " & nextTable & "|How to use from MainActivity|===============|" & dbHelperName & " dbh;|dbh = " & U.JK("new") & " " & dbHelperName & "(MainActivity.this);|Cursor c = dbh.getSelectedData_From_" & nextTable & "();"))
            sb.AppendLine(U.CB(1, 1, "Method to get selected data from table " & nextTable))
            sb.AppendLine(U.PD(1) & U.JK("Public") & " Cursor getSelectedData_From_" & nextTable.ToUpper & "() {")
            sb.AppendLine(U.PD(1) & "SQLiteDatabase db = this.getWritableDatabase();")
            sb.AppendLine(U.PD(1) & "String tblName = cls_" & nextTable & ".TBL_" & nextTable.ToUpper & ";")
            sb.AppendLine(U.PD(1) & "String[] colsToReturn = null;")
            sb.AppendLine(U.PD(1) & "String strWhere = null;")
            sb.AppendLine(U.PD(1) & "String[] selectionArgs = null;")
            sb.AppendLine(U.PD(1) & "String groupBy = null;")
            sb.AppendLine(U.PD(1) & "String having = null;")
            sb.AppendLine(U.PD(1) & "String sortBy = null;")
            ' With every argument null, db.query selects all columns of all rows, unsorted, until
            ' the developer edits the locals above.
            sb.AppendLine(U.PD(1) & U.JK("return") & " db.query(tblName, colsToReturn, strWhere, selectionArgs, groupBy, having, sortBy);")
            sb.AppendLine(U.PD(1) & "}")
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits, per keyed table, a method that fills one cls_ object from the first row of a query
    ''' and returns it.
    ''' </summary>
    Private Function CreateGetSelectedDataAsClassMethod() As String
        Dim sb As New Text.StringBuilder

        For Each nextTable As String In U.arrUserTableList
            If Not HasPrimaryKey(nextTable) Then Continue For
            sb.AppendLine(U.CB(1, 2, "Method to " & U.JK("return") & " a class object with data from a selected table|How to use from MainActivity|============|" & dbHelperName & " dbh;|dbh = " & U.JK("new") & " " & dbHelperName & "(MainActivity.this);|"))
            Dim PrimaryKeyShortString As String = String.Empty
            ' Each PRIMARY_KEY match overwrites PrimaryKeyShortString, so only the last key column
            ' in row order becomes the method's parameter. Example: keys a then b give a parameter
            ' built from b's type and the name b.
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    If rowField.Item("PRIMARY_KEY") = True Then  ' If YOU Are Looking For Any Specific Column Values, Use Unique Column Only As The Primary Key.
                        PrimaryKeyShortString = U.CDADCL(rowField.Item("DATA_TYPE")) & " " & rowField.Item("COLUMN_NAME")
                    End If
                End If
            Next
            sb.AppendLine(U.PD(1) & U.JK("Public") & " cls_" & nextTable & " getSelectedData_As_CLass_Object_From_" & nextTable & "(" & PrimaryKeyShortString & "){")
            sb.AppendLine(U.PD(1) & "SQLiteDatabase db = this.getWritableDatabase();")
            sb.AppendLine("cls_" & nextTable & " c_" & nextTable & ";")
            sb.AppendLine("c_" & nextTable & " = " & U.JK("New") & " cls_" & nextTable & "();")
            Dim strColumns As String = String.Empty
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then

                    If rowField.Item("COLUMN_NAME").ToString.ToLower = "_id" Then
                        strColumns = strColumns & "c_" & nextTable & ".TBL_" & nextTable.ToUpper & rowField.Item("COLUMN_NAME").ToString.ToUpper & ","
                    Else
                        strColumns = strColumns & "c_" & nextTable & ".TBL_" & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper & ","
                    End If
                End If
            Next
            sb.AppendLine(U.PD(1) & "String tblName = cls_" & nextTable & ".TBL_" & nextTable.ToUpper & ";")
            sb.AppendLine("//Place column name to be filtered here;")
            sb.AppendLine(U.PD(1) & "String strWhere = null;")
            sb.AppendLine("//Place value to be filtered from the column;")
            sb.AppendLine(U.PD(1) & "String[] selectionArgs = null;")
            ' The filter is null until strWhere and selectionArgs are filled in by the app
            ' developer. Until then the object is filled from the first row the query returns; with
            ' no row it keeps its empty fields.
            sb.AppendLine(U.PD(1) & "Cursor c = db.query(tblName, null, strWhere, selectionArgs, null, null, null);")
            sb.AppendLine("if (c.moveToFirst()) {")
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    ' Each setter receives the cursor value looked up by column name. The cursor
                    ' getter's name is built from U.CDADCL2 of the column's DATA_TYPE.
                    sb.AppendLine("c_" & nextTable & ".Set" & rowField.Item("COLUMN_NAME").ToString & "(c.get" & U.CDADCL2(rowField.Item("DATA_TYPE")) & "(c.getColumnIndex(<SQ>" & rowField.Item("COLUMN_NAME") & "<SQ>)));")
                End If
            Next
            sb.AppendLine("}")
            ' The cursor is closed before the return. The object has already been filled, so its
            ' values stay available afterwards.
            sb.AppendLine(" c.close();")
            sb.AppendLine(U.JK("return") & " c_" & nextTable & ";")
            sb.Append("};")
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits the update_T methods. Unique-key tables take one object that supplies both the new
    ''' values and the key. Tables with a several-column key take the old object for the WHERE
    ''' values and the new object for the values written.
    ''' </summary>
    Private Function CreateUpdateRecordsFunction() As String
        Dim sb As New Text.StringBuilder
        '###########################################################################################
        ' case 1 Update whose primary key is unique

        For Each nextTable As String In U.arrtablesWithUniquePK
            sb.AppendLine(U.CB(1, 1, "Update record method For " & nextTable))
            sb.AppendLine(U.PD(1) & U.JK("Public") & " " & U.JK("int") & " update_" & nextTable.ToUpper & "(cls_" & nextTable & " c_" & nextTable & ")")
            sb.AppendLine(U.PD(1) & "{")
            sb.AppendLine(U.PD(1) & "SQLiteDatabase db = this.getWritableDatabase();")
            sb.AppendLine(U.PD(1) & "ContentValues cv = " & U.JK("New") & " ContentValues();")
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    If rowField.Item("AUTOINCREMENT") = False Then
                        If rowField.Item("COLUMN_NAME").ToString.ToLower = "_id" Then
                            sb.AppendLine(U.PD(2) & "cv.put(" & "cls_" & nextTable & "." & nextTable.ToUpper & rowField.Item("COLUMN_NAME").ToString.ToUpper & ", c_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "());")
                        Else
                            sb.AppendLine(U.PD(2) & "cv.put(" & "cls_" & nextTable & "." & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper & ", c_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "());")
                        End If
                    End If
                End If
            Next
            Dim whereStr As String = Nothing
            Dim valueStr As String = Nothing
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    If rowField.Item("PRIMARY_KEY") = True Then
                        ' Key columns are joined with "," and the trailing separator is cut below.
                        ' Example: key pid gives "pid = ?," cut to "pid = ?", with the value
                        ' String.valueOf(c_person.Getpid()).
                        whereStr = whereStr & rowField.Item("COLUMN_NAME").ToString & " = ?,"
                        valueStr = valueStr & "String.valueOf(c_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "()),"
                    End If
                End If
            Next
            ' At least one PRIMARY_KEY column must be found for the table. Otherwise whereStr is
            ' still Nothing and Substring throws.
            sb.AppendLine(U.PD(2) & "String strWhere = <SQ>" & whereStr.Substring(0, whereStr.Length - 1) & "<SQ>;")
            ' Key values are wrapped in String.valueOf because db.update takes its where arguments
            ' as a String array.
            sb.AppendLine(U.PD(2) & "String[] strValues = " & U.JK("New") & " String[] {" & valueStr.Substring(0, valueStr.Length - 1) & "};")
            ' db.update returns the number of rows changed, which is what the generated method
            ' returns.
            sb.Append(vbCrLf & U.PD(1) & U.JK("Return") & " db.update(cls_" & nextTable & ".TBL_" & nextTable.ToUpper & ", cv, strWhere, strValues);")
            sb.AppendLine(U.PD(1) & "}")

        Next


        '###########################################################################################
        ' case 2 tables with a primary key of several columns


        For Each nextTable As String In U.arrtablesWithoutUniqueWithPK
            sb.AppendLine(U.CB(1, 1, "Update record method For " & nextTable))
            sb.AppendLine(U.PD(1) & U.JK("Public") & " " & U.JK("int") & " update_" & nextTable.ToUpper & "(cls_" & nextTable & " c_old_" & nextTable & "," & "cls_" & nextTable & " c_new_" & nextTable & ")")
            sb.AppendLine(U.PD(1) & "{")
            sb.AppendLine(U.PD(1) & "SQLiteDatabase db = this.getWritableDatabase();")
            sb.AppendLine(U.PD(1) & "ContentValues cv = " & U.JK("New") & " ContentValues();")
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    ' Here every column is put, including the key columns and any autoincrement
                    ' column, all read from the new object. This lets a call change key values,
                    ' with the rows matched by the old object's key.
                    sb.AppendLine(U.PD(2) & "cv.put(" & "cls_" & nextTable & "." & nextTable.ToUpper & "_" & rowField.Item("COLUMN_NAME").ToString.ToUpper & ", c_new_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "());")
                End If
            Next
            Dim whereStr As String = Nothing
            Dim valueStr As String = Nothing
            ' Example: keys a and b give "a = ? AND b = ? AND ", which is cut to "a = ? AND b =
            ' ?". The values are in the same order, read from c_old_.
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    If rowField.Item("PRIMARY_KEY") = True Then
                        ' If YOU Are Looking For Any Specific Column Values, Use Unique Column Only As The Primary Key.
                        whereStr = whereStr & rowField.Item("COLUMN_NAME").ToString & " = ? AND "
                        valueStr = valueStr & "String.valueOf(c_old_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "()),"
                    End If
                End If
            Next
            ' The same precondition applies: at least one PRIMARY_KEY column must exist for this
            ' table. The Substring drops the trailing " AND ".
            sb.AppendLine(U.PD(2) & "String strWhere = <SQ>" & whereStr.Substring(0, whereStr.Length - 5) & "<SQ>;")
            sb.AppendLine(U.PD(2) & "String[] strValues = " & U.JK("New") & " String[] {" & valueStr.Substring(0, valueStr.Length - 1) & "};")
            sb.Append(vbCrLf & U.PD(1) & U.JK("Return") & " db.update(cls_" & nextTable & ".TBL_" & nextTable.ToUpper & ", cv, strWhere, strValues);")
            sb.AppendLine(U.PD(1) & "}")
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits the delete_From_TBL_ methods. A unique-key table deletes by its key column. A table
    ''' with a several-column key deletes by its first column only, which can remove every row
    ''' sharing that value.
    ''' </summary>
    Private Function CreateDeleteRecordMethod() As String
        Dim sb As New Text.StringBuilder

        '########################################################################################

        ' As suggested delete only as per a unique column
        For Each nextTable As String In U.arrtablesWithUniquePK
            sb.AppendLine(U.CB(1, 1, "Delete record method For " & nextTable))
            ' The signature is assembled across this call and the next two, so the ")" and "{" end
            ' up on the same line as the method name.
            sb.Append(vbCrLf & U.PD(1) & U.JK("Public") & "  int delete_From_TBL_" & nextTable.ToUpper & "(cls_" & nextTable & " c_" & nextTable)
            sb.Append(")")
            sb.AppendLine(U.PD(1) & "{")
            sb.AppendLine(U.PD(2) & "SQLiteDatabase db = this.getWritableDatabase();")
            ' These two Java statements stay incomplete unless the loop below finds a qualifying
            ' column to finish them.
            Dim strString As String = "String strWhere = "
            Dim strString1 As String = "String[] strValues = " & U.JK("New") & "  String[]"
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    ' A table here has one primary key column, unique or not (as in a WITHOUT
                    ' ROWID table). It is the only one used, and Exit For ends the search there.
                    If rowField.Item("PRIMARY_KEY") = True Then
                        strString = strString & "<SQ>" & rowField.Item("COLUMN_NAME").ToString & " = ? <SQ>;"
                        strString1 = strString1 & "{String.valueOf(c_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "())};"
                        Exit For
                    End If
                End If
            Next
            sb.AppendLine(U.PD(2) & strString)
            sb.AppendLine(U.PD(2) & strString1)
            ' db.delete returns the number of rows removed, which the generated method returns as
            ' an int.
            sb.Append(U.PD(1) & U.JK("Return") & " db.delete(cls_" & nextTable & ".TBL_" & nextTable.ToUpper & ", strWhere, strValues);")
            sb.AppendLine(U.PD(1) & "}")
            sb.AppendLine(vbCrLf)
        Next
        '#########################################################################################

        For Each nextTable As String In U.arrtablesWithoutUniqueWithPK
            sb.AppendLine(U.CB(1, 2, "Table " & nextTable & " doesn't have a unique value field as primary key|Suggesting the first coloumn as primary key|You may change it as per your choice."))
            ' Declared as Integer here, then converted by the Replace at the end of this function.
            sb.Append(vbCrLf & U.PD(1) & U.JK("public") & "  Integer delete_From_TBL_" & nextTable.ToUpper & "(cls_" & nextTable & " c_" & nextTable)
            sb.Append(")")
            sb.AppendLine(U.PD(1) & "{")
            sb.AppendLine(U.PD(2) & "SQLiteDatabase db = this.getWritableDatabase();")
            Dim strString As String = "String strWhere = "
            Dim strString1 As String = "String[] strValues = " & U.JK("New") & "  String[]"
            For Each rowField As DataRow In U.dtFinalColumnSchema.Rows
                If rowField.Item("TABLE_NAME") = nextTable Then
                    ' The first column, at ORDINAL_POSITION 0, is used as the delete key, as the
                    ' comment written above this method tells the app developer.
                    If rowField.Item("TABLE_NAME") = nextTable And rowField.Item("ORDINAL_POSITION") = 0 Then
                        strString = strString & "<SQ>" & rowField.Item("COLUMN_NAME").ToString & " = ? <SQ>;"
                        strString1 = strString1 & "{String.valueOf(c_" & nextTable & ".Get" & rowField.Item("COLUMN_NAME").ToString & "())};"
                    End If
                End If
            Next
            sb.AppendLine(U.PD(2) & strString)
            sb.AppendLine(U.PD(2) & strString1)
            sb.Append(U.PD(1) & U.JK("return") & " db.delete(cls_" & nextTable & ".TBL_" & nextTable.ToUpper & ", strWhere, strValues);")
            sb.AppendLine(U.PD(1) & "}")
            sb.AppendLine(vbCrLf)
        Next
        ' The Replace runs over this entire section's text, so it also rewrites "Integer" inside
        ' any table or column name emitted here.
        Return sb.ToString.Replace("Integer", "int")
    End Function

    ''' <summary>
    ''' Emits a helper that reads one named column from every row of a named table and returns the
    ''' values as strings, in cursor order.
    ''' </summary>
    Private Function CreateMethodFetchDataFromTableAsArrayList() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(U.CB(1, 2, "getDataFromTableAsArrayList|Create an Arraylist from the values Of a selected column In the table.|@param TABLE_NAME name Of the given table|@param COLUMN_NAME name Of the given column|@" & U.JK("return") & " ArrayList|How to use from MainActivity|===============:|" & dbHelperName & " dbh;|dbh = " & U.JK("new") & " " & dbHelperName & "(MainActivity.this);|ArrayList arrayList_TableName = dbh.getDataFromTableAsArrayList(<SQ>YOUR_TABLE_NAME<SQ>,<SQ>YOUR_COLUMN_NAME<SQ>)"))
        sb.AppendLine(U.PD(1) & U.JK("public") & "  ArrayList<String> getDataFromTableAsArrayList(String TABLE_NAME, String COLUMN_NAME) {")
        sb.AppendLine(U.PD(2) & "ArrayList<String> array_list =  " & U.JK("new") & "  ArrayList <String> ();")
        sb.AppendLine(U.PD(2) & "SQLiteDatabase db = this.getReadableDatabase();")
        sb.AppendLine(U.PD(2) & "Cursor cArr =  db.rawQuery(<SQ>SELECT <SQ> + COLUMN_NAME + <SQ> FROM <SQ> + TABLE_NAME + <SQ>;<SQ>, null);")
        ' On an empty table the cursor is already past the last row after moveToFirst, so the loop
        ' does not run and an empty list is returned.
        sb.AppendLine(U.PD(2) & "cArr.moveToFirst();")
        sb.AppendLine(U.PD(2) & "while(!cArr.isAfterLast()) {")
        sb.AppendLine(U.PD(3) & "array_list.add(cArr.getString(cArr.getColumnIndex(COLUMN_NAME)));")
        sb.AppendLine(U.PD(3) & "cArr.moveToNext();")
        sb.AppendLine(U.PD(2) & "}")
        ' The cursor is closed only after every value has been copied into the list.
        sb.AppendLine(U.PD(2) & "cArr.close();")
        sb.AppendLine(U.PD(2) & U.JK("return") & " array_list;")
        sb.AppendLine(U.PD(1) & "}")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Returns the usage block that the header places at the very top of the generated file.
    ''' </summary>
    Function HowtoCalldbHelper() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine("/**")
        sb.AppendLine("/How to use " & dbHelperName & " from MainActivity")
        sb.AppendLine("==========================")
        sb.AppendLine(dbHelperName & " dbh;")
        sb.AppendLine("dbh = " & U.JK("new") & " " & dbHelperName & "(MainActivity.this);")
        ' Calling getWritableDatabase makes SQLiteOpenHelper open the database file, creating it
        ' if needed, so onCreate runs on first use.
        sb.AppendLine("dbh.getWritableDatabase();")
        sb.AppendLine("=========================")
        sb.AppendLine("*/")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Emits a row-count method. DatabaseUtils.queryNumEntries returns a long, which matches the
    ''' declared return type.
    ''' </summary>
    Private Function GetCountOfRecords() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine(U.CB(1, 2, "How to use from MainActivity|===============|" & dbHelperName & " dbh;|dbh = " & U.JK("new") & " " & dbHelperName & "(MainActivity.this);|long recCount = dbh.getRecordsCountFromSelectedTable(<SQ>YOUR_TABLE_NAME<SQ>)"))
        sb.AppendLine(U.PD(1) & U.JK("public") & " long getRecordsCountFromSelectedTable(String TABLE_NAME){")
        sb.AppendLine(U.PD(2) & "SQLiteDatabase db = this.getReadableDatabase();")
        sb.AppendLine(U.PD(2) & U.JK("return") & " DatabaseUtils.queryNumEntries(db, TABLE_NAME);")
        sb.AppendLine(U.PD(1) & "}")
        Return sb.ToString
    End Function

End Module
