''' <summary>The helper and cls_ files written for the kinds of tables an Android database has.</summary>
Public Class GeneratedJavaTests
    Inherits ProgramTest

    ''' <summary>
    ''' The five tables cover an AUTOINCREMENT key, a two-column key, a UNIQUE column, a table with
    ''' no key and a WITHOUT ROWID table with one key.
    ''' </summary>
    Private Sub CreateForSchoolDatabase()
        CreateFiles(MakeDb("school.db",
            "CREATE TABLE Person(_id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, age INTEGER DEFAULT 0, score REAL)",
            "CREATE TABLE Enrol(student INTEGER, course TEXT, grade REAL, PRIMARY KEY(student, course))",
            "CREATE TABLE Account(_id INTEGER PRIMARY KEY AUTOINCREMENT, username TEXT NOT NULL UNIQUE, pin INTEGER)",
            "CREATE TABLE Loose(a TEXT, b INT)",
            "CREATE TABLE Tag(code TEXT, label TEXT, PRIMARY KEY(code)) WITHOUT ROWID"))
    End Sub

    ''' <summary>The SQL that the helper's CREATE_TBL_ constant of the table builds.</summary>
    Private Function CreateStatement(table As String) As String
        ' Maps each constant name in the table's cls_ file to its string value, from lines of the
        ' form NAME = "value".
        Dim constants = Text.RegularExpressions.Regex.Matches(Written("cls_" & table & ".java"), "(\w+)\s*=\s*""([^""]*)""").
            Cast(Of Text.RegularExpressions.Match).ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Groups(2).Value)
        ' Takes the right side of the CREATE_TBL_ constant up to a line ending in a quote and
        ' semicolon. Singleline lets the lazy match span the concatenated lines, and Multiline
        ' lets $ match at each line end.
        Dim java As String = Text.RegularExpressions.Regex.Match(Written("school_DataBaseHelper.java"), "CREATE_TBL_" & table.ToUpper & " = (.*?"";)\s*$",
            Text.RegularExpressions.RegexOptions.Singleline Or Text.RegularExpressions.RegexOptions.Multiline).Groups(1).Value
        ' Joins the quoted fragments in order and puts each cls_X.CONST reference's value from the
        ' map in its place. This rebuilds the string the Java code would make, so a reference to a
        ' constant mapped to "name" contributes the text name.
        Return String.Concat(Text.RegularExpressions.Regex.Matches(java, """([^""]*)""|cls_\w+\.(\w+)").Cast(Of Text.RegularExpressions.Match).
            Select(Function(m) If(m.Groups(1).Success, m.Groups(1).Value, constants(m.Groups(2).Value))))
    End Function

    ''' <summary>The helper's delete method for the table, up to its closing brace.</summary>
    Private Function DeleteMethod(table As String) As String
        Dim helper As String = Written("school_DataBaseHelper.java")
        ' The slice runs from the method's name to its first closing brace. It holds the method's
        ' strWhere line as long as no brace comes first.
        Dim delete As String = helper.Substring(helper.IndexOf("delete_From_TBL_" & table))
        Return delete.Substring(0, delete.IndexOf("}"))
    End Function

    <Fact>
    Public Sub DefaultKeepsItsKeyword()
        CreateForSchoolDatabase()
        ' The _id key is renamed _ID and given NOT NULL, PRIMARY KEY, AUTOINCREMENT and UNIQUE.
        ' The other columns keep their NOT NULL and DEFAULT clauses.
        Assert.Equal("CREATE TABLE Person(_ID INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT UNIQUE,name TEXT NOT NULL,age INTEGER DEFAULT 0,score REAL);", CreateStatement("Person"))
    End Sub

    <Fact>
    Public Sub CompositeKeyClauseRunsInSQLite()
        CreateForSchoolDatabase()
        Dim enrol As String = CreateStatement("Enrol")
        ' Each key column gets NOT NULL, and the key is written as a separate PRIMARY KEY clause
        ' with the spacing the generator produces.
        Assert.Equal("CREATE TABLE Enrol(student INTEGER NOT NULL , course TEXT NOT NULL , grade REAL , PRIMARY KEY ( student ,course));", enrol)
        ' MakeDb runs the three rebuilt statements against a real SQLite file, so the test fails
        ' if any of them is not valid SQL.
        MakeDb("check.db", CreateStatement("Person"), enrol, CreateStatement("Account"))
    End Sub

    <Fact>
    Public Sub CompositeKeyUpdateJoinsWithAnd()
        CreateForSchoolDatabase()
        ' The update method's WHERE clause names both key columns, joined with AND.
        Assert.Contains("String strWhere = ""student = ? AND course = ?"";", Written("school_DataBaseHelper.java"))
    End Sub

    <Fact>
    Public Sub CompositeKeyDeleteFiltersOnTheFirstColumn()
        CreateForSchoolDatabase()
        ' The delete method's WHERE clause names only the first key column, so it filters on
        ' student alone.
        Assert.Contains("String strWhere = ""student = ? "";", DeleteMethod("ENROL"))
    End Sub

    <Fact>
    Public Sub TableWithoutKeyIsLeftOut()
        CreateForSchoolDatabase()
        ' Upper-casing the helper catches the name in any casing, so the keyless table is in it
        ' nowhere.
        Assert.DoesNotContain("LOOSE", Written("school_DataBaseHelper.java").ToUpper)
        Assert.False(IO.File.Exists(Path.Combine(Dir, "cls_Loose.java")))
        ' The table with a composite key is still created, unlike the keyless one.
        Assert.Contains("db.execSQL(CREATE_TBL_ENROL);", Written("school_DataBaseHelper.java"))
    End Sub

    <Fact>
    Public Sub UniqueColumnGetsConstantAndField()
        CreateForSchoolDatabase()
        Dim account As String = Written("cls_Account.java")
        Assert.Contains("ACCOUNT_USERNAME = ""username"";", account)
        Assert.Contains("private String username;", account)
        Assert.Contains("this.username = username;", account)
        ' The insert copies the unique column through its getter, whose name is Get plus the
        ' column name as written.
        Assert.Contains("cv.put(cls_Account.ACCOUNT_USERNAME, c_Account.Getusername());", Written("school_DataBaseHelper.java"))
    End Sub

    ' A WITHOUT ROWID table's one key column is not unique, so it keeps its own name.
    <Fact>
    Public Sub SingleKeyThatIsNotUniqueGetsConstantFieldAndDelete()
        CreateForSchoolDatabase()
        Dim tag As String = Written("cls_Tag.java")
        ' The single key column of a WITHOUT ROWID table keeps its name, code, rather than
        ' becoming _ID.
        Assert.Contains("TAG_CODE = ""code"";", tag)
        Assert.Contains("private String code;", tag)
        Assert.Contains("String strWhere = ""code = ? "";", DeleteMethod("TAG"))
    End Sub

    ' Each declared type takes SQLite's affinity in CREATE TABLE, and the Java type and Cursor
    ' getter that go with it.
    <Fact>
    Public Sub TypesFollowSQLiteAffinity()
        ' The declared types run through CDATC's order: BIGINT holds "int", VARCHAR holds "char",
        ' DOUBLE holds "doub", DECIMAL matches nothing and becomes NUMERIC, and u has no type and
        ' becomes BLOB.
        CreateFiles(MakeDb("school.db", "CREATE TABLE Kinds(k INTEGER PRIMARY KEY, i BIGINT, t VARCHAR(20), b BLOB, r DOUBLE, n DECIMAL(5,2), u)"))
        ' The INTEGER PRIMARY KEY k becomes _ID without AUTOINCREMENT, because none was declared.
        Assert.Equal("CREATE TABLE Kinds(_ID INTEGER NOT NULL PRIMARY KEY UNIQUE,i INTEGER,t TEXT,b BLOB,r REAL,n NUMERIC,u BLOB);", CreateStatement("Kinds"))
        Dim cls As String = Written("cls_Kinds.java")
        For Each field In {"int _ID;", "int i;", "String t;", "byte[] b;", "double r;", "double n;", "byte[] u;"}
            Assert.Contains("private " & field, cls)
        Next
        Dim helper As String = Written("school_DataBaseHelper.java")
        ' NUMERIC, like REAL, is read with getDouble, matching its Java double field.
        For Each getter In {"Seti(c.getInt(", "Sett(c.getString(", "Setb(c.getBlob(", "Setr(c.getDouble(", "Setn(c.getDouble("}
            Assert.Contains("c_Kinds." & getter, helper)
        Next
    End Sub

    <Fact>
    Public Sub FileThatCannotBeWrittenIsReported()
        ' A folder with the class file's name makes writing that file fail.
        Directory.CreateDirectory(Path.Combine(Dir, "cls_Person.java"))
        CreateForSchoolDatabase()
        ' The failure is reported in the progress list with the full path, and no Created line is
        ' added for that file.
        Assert.Contains("Error writing " & Path.Combine(Dir, "cls_Person.java"), Progress())
        Assert.DoesNotContain("Created cls_Person.java", Progress())
        ' The failure does not stop the run, so a later table's class is still written.
        Assert.Contains("Created cls_Account.java", Progress())
    End Sub
End Class
