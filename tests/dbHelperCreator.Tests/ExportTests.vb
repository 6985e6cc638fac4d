''' <summary>Connecting again, other databases, and the data files.</summary>
Public Class ExportTests
    Inherits ProgramTest

    <Fact>
    Public Sub AllSQLiteExtensionsGiveTheirData()
        ' Including data with the SQL-file option makes the run write plain INSERT statements to a
        ' dbData_AsSQL_ text file for each table.
        Form.chkIncludeData.Checked = True
        Form.rdoSQLFile.Checked = True
        ' The database uses the .sqlite3 extension, so this also checks that the open dialog
        ' accepts it and that the connection reads it.
        CreateFiles(MakeDb("shop.sqlite3", "CREATE TABLE Item(_id INTEGER PRIMARY KEY, label TEXT)", "INSERT INTO Item VALUES(1, 'pen')"))
        ' The _id key column is listed as _ID, and the text value is written in double quotes.
        ' TrimEnd drops the trailing line break so the whole file can be compared.
        Assert.Equal("    INSERT INTO Item(_ID,label) VALUES (1,""pen"");", Written("dbData_AsSQL_Item.txt").TrimEnd)
    End Sub

    <Fact>
    Public Sub ContentValuesNameUniqueColumnsAndKeepIntegersBare()
        Form.chkIncludeData.Checked = True
        ' With only Include data checked, the data goes to a ContentValues Java file, dbData_AsCV_
        ' for each table.
        CreateFiles(MakeDb("bank.db", "CREATE TABLE Account(_id INTEGER PRIMARY KEY AUTOINCREMENT, username TEXT NOT NULL UNIQUE, pin INTEGER)",
                           "INSERT INTO Account(username, pin) VALUES('bob', 1234)"))
        Dim data As String = Written("dbData_AsCV_Account.java")
        ' The UNIQUE column still gets its own constant in cls_Account, and its text value is
        ' quoted.
        Assert.Contains("cv.put(cls_Account.ACCOUNT_USERNAME,""bob"");", data)
        ' An INTEGER value is put unquoted, as a Java int literal.
        Assert.Contains("cv.put(cls_Account.ACCOUNT_PIN,1234);", data)
    End Sub

    <Fact>
    Public Sub ConnectingAgainCountsEachTableOnce()
        Dim file As String = MakeDb("shop.db", "CREATE TABLE Item(_id INTEGER PRIMARY KEY, label TEXT)")
        SignIn()
        ChooseDatabase(file)
        ' A second connect reloads the schema. The checks below show it neither appends to the
        ' key-count grid nor duplicates columns.
        Form.btnConnect.PerformClick()
        Form.btnConnect.PerformClick()
        Assert.Equal(1, Form.dgvPrimaryColumnsCount.Rows.Count)
        Form.btnCreateFiles.PerformClick()
        Dim cls As String = Written("cls_Item.java")
        ' Exactly one ITEM_ID match means the key column's constant appears once in the class, so
        ' the repeated connect added no second copy.
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(cls, "ITEM_ID").Count)
    End Sub

    <Fact>
    Public Sub HelperNameFollowsTheDatabaseChosen()
        CreateFiles(MakeDb("shop.db", "CREATE TABLE Item(_id INTEGER PRIMARY KEY, label TEXT)"))
        ' The second run skips sign-in because strEmail is already set. It must take every name
        ' from the newly chosen database.
        CreateFiles(MakeDb("school.db", "CREATE TABLE Pupil(_id INTEGER PRIMARY KEY, name TEXT)"))
        Dim helper As String = Written("school_DataBaseHelper.java")
        Assert.Contains("public class school_DataBaseHelper extends", helper)
        ' The double space after public is how the generated constructor line reads.
        Assert.Contains("public  school_DataBaseHelper(Context context)", helper)
        ' No trace of the first database may remain in the new helper.
        Assert.DoesNotContain("shop", helper)
        Assert.Contains("Created school_DataBaseHelper.java", Progress())
    End Sub

    <Fact>
    Public Sub OnlyALeadingPackageWordIsDropped()
        Dim file As String = MakeDb("mypackages.db", "CREATE TABLE Item(_id INTEGER PRIMARY KEY, label TEXT)", "INSERT INTO Item VALUES(1, 'pen')")
        Form.chkIncludeData.Checked = True
        CreateFiles(file)
        ' Only a leading word "package" is removed from the default name, so a database named
        ' mypackages keeps that word inside its package.
        Assert.Equal("com.example.mypackages", Form.lblPackageName.Text)
        Assert.Contains("package com.example.mypackages;", Written("mypackages_DataBaseHelper.java"))
        Assert.Contains("package com.example.mypackages;", Written("cls_Item.java"))
        Answering(Sub(d)
                      Dim dialog As frmPackageName = d
                      ' The user types a whole Java package statement. The output below shows it
                      ' still gives a single "package ...;" line, not a doubled keyword or
                      ' semicolon.
                      dialog.txtPackageName.Text = "package com.packaged.app;"
                      dialog.btnOK.PerformClick()
                  End Sub, Sub() Form.btnPackageName.PerformClick())
        Form.btnCreateFiles.PerformClick()
        Assert.Contains("package com.packaged.app;", Written("mypackages_DataBaseHelper.java"))
        Assert.Contains("package com.packaged.app;", Written("cls_Item.java"))
        ' In the data file the package statement must stand on its own line, with a line break
        ' before and after it.
        Assert.Contains(Environment.NewLine & "package com.packaged.app;" & Environment.NewLine, Written("dbData_AsCV_Item.java"))
    End Sub

    <Fact>
    Public Sub NullValuesAreWrittenAsNull()
        ' The three rows cover a null REAL, a null TEXT with a null INTEGER, and an empty string
        ' with a zero, all alongside non-null values.
        Dim file As String = MakeDb("stock.db", "CREATE TABLE Item(_id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT, price REAL, qty INTEGER)",
                                    "INSERT INTO Item(name,price,qty) VALUES('Pen',NULL,3),(NULL,2.5,NULL),('',1.5,0)")
        Form.chkIncludeData.Checked = True
        Form.rdoSQLFile.Checked = True
        CreateFiles(file)
        Dim sql As String = Written("dbData_AsSQL_Item.txt")
        ' _id is AUTOINCREMENT and left out of the column list. Nulls are written as the bare word
        ' null, whatever the column type.
        Assert.Contains("INSERT INTO Item(name,price,qty) VALUES (""Pen"",null,3);", sql)
        Assert.Contains("INSERT INTO Item(name,price,qty) VALUES (null,2.5,null);", sql)
        ' An empty string stays a quoted empty literal and does not become null, and 0 stays a
        ' number.
        Assert.Contains("INSERT INTO Item(name,price,qty) VALUES ("""",1.5,0);", sql)
        Form.rdoTransaction.Checked = True
        Form.btnCreateFiles.PerformClick()
        ' In the transaction file a bind position counts the listed columns from 1, so name, price
        ' and qty are 1 to 3. Each null takes bindNull, and a blank line follows clearBindings
        ' between rows.
        Assert.Contains("stmt.bindString(1,""Pen"");" & Environment.NewLine & "    stmt.bindNull(2);" & Environment.NewLine & "    stmt.bindLong(3,3);" & Environment.NewLine &
                        "    stmt.execute();" & Environment.NewLine & "    stmt.clearBindings();" & Environment.NewLine & Environment.NewLine &
                        "    stmt.bindNull(1);" & Environment.NewLine & "    stmt.bindDouble(2,2.5);" & Environment.NewLine & "    stmt.bindNull(3);", Written("dbDataAsTRN_Item.java"))
        Assert.Contains("stmt.bindString(1,"""");", Written("dbDataAsTRN_Item.java"))
    End Sub

    <Fact>
    Public Sub TextIsEscapedInJavaLiterals()
        ' SQLite's doubled quote gives a literal double quote, and char(10) adds a line feed. The
        ' stored text therefore holds a quote pair, a backslash and a line break.
        Dim file As String = MakeDb("notes.db", "CREATE TABLE Note(_id INTEGER PRIMARY KEY, body TEXT NOT NULL)",
                                    "INSERT INTO Note VALUES(1, 'say ""hi"" C:\dir' || char(10) || 'next')")
        Form.chkIncludeData.Checked = True
        CreateFiles(file)
        ' The expected Java literal doubles the backslash, escapes each quote and writes the line
        ' feed as \n.
        Dim literal As String = """say \""hi\"" C:\\dir\nnext"""
        Assert.Contains("cv.put(cls_Note.NOTE_BODY," & literal & ");", Written("dbData_AsCV_Note.java"))
        Form.rdoTransaction.Checked = True
        Form.btnCreateFiles.PerformClick()
        ' The same escaped literal is bound at position 2, because the key column takes position
        ' 1.
        Assert.Contains("stmt.bindString(2," & literal & ");", Written("dbDataAsTRN_Note.java"))
    End Sub
End Class
