''' <summary>One test for each job of the program, through frmMaster's controls.</summary>
Public Class JobTests
    Inherits ProgramTest

    ''' <summary>
    ''' Two keyed tables, one of them with a single row of data.
    ''' </summary>
    Private Function Shop() As String
        Return MakeDb("Shop.db",
            "CREATE TABLE Person(_id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, age INTEGER DEFAULT 0, score REAL)",
            "CREATE TABLE Enrol(student INTEGER, course TEXT, grade REAL, PRIMARY KEY(student, course))",
            "INSERT INTO Person(name, age, score) VALUES('Ann', 30, 1.5)")
    End Function

    Private Sub ChooseFolder(folder As String, button As String)
        ' Presets the folder the dialog shows, then presses the named button, either OK or Cancel.
        U.fbd.SelectedPath = folder
        Answering(Sub(d) Controls(d).OfType(Of Button).First(Function(b) b.Text = button).PerformClick(),
                  Sub() Form.btnSetFileLocation.PerformClick())
    End Sub

    Private Sub SetPackageName(name As String, button As String)
        Answering(Sub(d)
                      Dim dialog As frmPackageName = d
                      dialog.txtPackageName.Text = name
                      ' Any other button name presses Cancel, so the edit typed in is discarded.
                      If button = "OK" Then dialog.btnOK.PerformClick() Else dialog.btnCancel.PerformClick()
                  End Sub, Sub() Form.btnPackageName.PerformClick())
    End Sub

    <Fact>
    Public Sub Start()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dbHelperCreator.exe")
        ' Starts the built program under mono as a separate process. It must still be running
        ' after four seconds, meaning start-up did not fail, and is then killed.
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            Threading.Thread.Sleep(4000)
            Dim running As Boolean = Not program.HasExited
            If running Then program.Kill()
            Assert.True(running, "the program ended at its start")
        End Using
        Assert.True(Form.Visible)
        ' The in-process form starts on TabPage9. The counts fix its layout: two pages in
        ' TabControl3, nine grid columns and five tab images.
        Assert.Equal("TabPage9", Form.TabControl5.SelectedTab.Name)
        Assert.Equal(2, Form.TabControl3.TabPages.Count)
        Assert.Equal(9, Form.dgvUserTableColumns.Columns.Count)
        Assert.True(Form.lbxProgress.Visible)
        Assert.Equal(5, Form.imgTabs.Images.Count)
        Dim buttons = Controls(Form).OfType(Of Button).ToList
        ' The six buttons each start with a background image.
        Assert.Equal(6, buttons.Count)
        Assert.All(buttons, Sub(b) Assert.NotNull(b.BackgroundImage))
    End Sub

    <Fact>
    Public Sub ChooseInputDatabase()
        Dim file As String = Shop()
        ChooseDatabase(file)
        Assert.Equal(file, Form.lblInputFileLocation.Text)
        ' Choosing the database also makes its folder the output location.
        Assert.Equal(Dir, Form.lblFilesLocation.Text)
        ' The default package is com.example. followed by the file name without extension in lower
        ' case, so Shop.db gives shop.
        Assert.Equal("com.example.shop", Form.lblPackageName.Text)
    End Sub

    <Fact>
    Public Sub ChooseOutputFolder()
        Dim output As String = Directory.CreateDirectory(Path.Combine(Dir, "out")).FullName
        ChooseFolder(output, "OK")
        Assert.Equal(output, Form.lblFilesLocation.Text)
        ChooseFolder(Dir, "Cancel")
        ' Cancel leaves the folder chosen before.
        Assert.Equal(output, Form.lblFilesLocation.Text)
    End Sub

    <Fact>
    Public Sub PackageName()
        SetPackageName("org.demo.app", "OK")
        Assert.Equal("org.demo.app", Form.lblPackageName.Text)
        Dim shown As String = Nothing
        Answering(Sub(d)
                      Dim dialog As frmPackageName = d
                      ' Records what the dialog shows on opening, before the test changes the
                      ' text.
                      shown = dialog.txtPackageName.Text
                      dialog.txtPackageName.Text = "org.other"
                      dialog.btnCancel.PerformClick()
                  End Sub, Sub() Form.btnPackageName.PerformClick())
        ' The dialog opened with the stored name, and Cancel kept the edit from being saved.
        Assert.Equal("org.demo.app", shown)
        Assert.Equal("org.demo.app", Form.lblPackageName.Text)
    End Sub

    <Fact>
    Public Sub Connect()
        ChooseDatabase(Shop())
        Form.btnConnect.PerformClick()
        Dim rows = Form.dgvUserTableColumns.Rows.Cast(Of DataGridViewRow).ToList
        ' The column grid lists the Enrol table's columns before Person's, each in declared order,
        ' with _id shown as _ID.
        Assert.Equal({"Enrol.student", "Enrol.course", "Enrol.grade", "Person._ID", "Person.name", "Person.age", "Person.score"},
                     rows.Select(Function(r) r.Cells(1).Value & "." & r.Cells(2).Value))
        Dim age As DataGridViewRow = rows(5)
        ' The age row's nine cells in order, with DEFAULT 0 in the last cell.
        Assert.Equal({"2", "Person", "age", "INTEGER", "False", "False", "False", "True", "0"},
                     age.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString))
        ' The table list and the key-count grid give Person first. Person has one key column and
        ' Enrol two.
        Assert.Equal({"Person", "Enrol"}, Form.lstTables.Items.Cast(Of String))
        Assert.Equal({"Person 1", "Enrol 2"}, Form.dgvPrimaryColumnsCount.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("TABLE_NAME").Value & " " & r.Cells("PK_COUNT").Value))
        Assert.Contains("Database connected successfully..", Progress())
    End Sub

    <Fact>
    Public Sub ConnectWithoutDatabase()
        ' Connecting before any file is chosen shows a message and loads no tables.
        Assert.Equal("No database chosen", MessageOf(Sub() Form.btnConnect.PerformClick()))
        Assert.Empty(Form.lstTables.Items)
        ' A file that is no database, connected after one that is, shows and keeps nothing of it.
        SignIn()
        ChooseDatabase(Shop())
        Form.btnConnect.PerformClick()
        Dim text As String = Path.Combine(Dir, "notes.db")
        ' A file of 200 x characters is not a SQLite database, so connecting to it fails.
        IO.File.WriteAllText(text, New String("x"c, 200))
        ChooseDatabase(text)
        Form.btnConnect.PerformClick()
        Assert.Contains("There was a problem connecting the database..", Progress())
        ' The failed connect also clears the grid filled by the earlier database.
        Assert.Equal(0, Form.dgvUserTableColumns.Rows.Count)
        ' Create files then refuses, because the connection state is off.
        Assert.Equal("Database not connected", MessageOf(Sub() Form.btnCreateFiles.PerformClick()))
    End Sub

    <Fact>
    Public Sub SignInIsKeptAndRestored()
        ' Cancelling the login leaves the e-mail empty.
        Answering(Sub(d) CType(d, frmLogin).btnCancel.PerformClick(), Sub() Form.btnCreateFiles.PerformClick())
        Assert.Equal("", U.strEmail)
        SignIn("ann@example.com", "pw1")
        Assert.Equal("ann@example.com", U.strEmail)
        Assert.Equal("pw1", U.strPassword)
        ' Signing in writes nothing to the progress list.
        Assert.Empty(Form.lbxProgress.Items)
        Restart()
        ' Restart empties both fields, so these values can only come from the sign-in file saved
        ' earlier.
        Assert.Equal("ann@example.com", U.strEmail)
        Assert.Equal("pw1", U.strPassword)
        ' With a saved sign-in no login opens, and the click goes straight to the connection
        ' check.
        Assert.Equal("Database not connected", MessageOf(Sub() Form.btnCreateFiles.PerformClick()))
    End Sub

    <Fact>
    Public Sub CreateFilesWritesHelperAndClasses()
        CreateFiles(Shop())
        Dim helper As String = Written("Shop_DataBaseHelper.java")
        Assert.Contains("package com.example.shop;", helper)
        Assert.Contains("public class Shop_DataBaseHelper extends SQLiteOpenHelper {", helper)
        Assert.Contains("DATABASE_VERSION = 1;", helper)
        Assert.Contains("public  boolean insert_PERSON(cls_Person c_Person)", helper)
        Assert.Contains("private String name;", Written("cls_Person.java"))
        Assert.Contains("public  static final String ENROL_GRADE = ""grade"";", Written("cls_Enrol.java"))
        Assert.Contains("Created cls_Enrol.java", Progress())
        ' The bar ends full once every file is written.
        Assert.Equal(Form.ProgressBar1.Maximum, Form.ProgressBar1.Value)
    End Sub

    <Fact>
    Public Sub CreateFilesRefusals()
        SignIn()
        ' The refusals come in order: no connection, then a missing output folder, then an empty
        ' package.
        Assert.Equal("Database not connected", MessageOf(Sub() Form.btnCreateFiles.PerformClick()))
        ChooseDatabase(Shop())
        Form.btnConnect.PerformClick()
        Dim output As String = Directory.CreateDirectory(Path.Combine(Dir, "gone")).FullName
        ChooseFolder(output, "OK")
        ' The folder is deleted after it is chosen, so the label still points to it when files are
        ' created.
        Directory.Delete(output)
        Assert.Equal("Error in files location", MessageOf(Sub() Form.btnCreateFiles.PerformClick()))
        ChooseFolder(Dir, "OK")
        SetPackageName("", "OK")
        Assert.Equal("Enter package name", MessageOf(Sub() Form.btnCreateFiles.PerformClick()))
        ' None of the refusals writes a file.
        Assert.False(IO.File.Exists(Path.Combine(Dir, "Shop_DataBaseHelper.java")))
    End Sub

    ' The key column id is shown as _ID; each writer reads the row's value by its position.
    <Fact>
    Public Sub IncludeData()
        ' Empty has a key but no rows, so it gets no data file in any format.
        Dim file As String = MakeDb("notes.db", "CREATE TABLE Note(id INTEGER PRIMARY KEY, body TEXT)",
                                    "CREATE TABLE Empty(k INTEGER PRIMARY KEY)", "INSERT INTO Note VALUES(7, 'hello')")
        Form.chkIncludeData.Checked = True
        CreateFiles(file)
        Assert.Contains("cv.put(cls_Note.NOTE_ID,7);" & Environment.NewLine & "        cv.put(cls_Note.NOTE_BODY,""hello"");", Written("dbData_AsCV_Note.java"))
        Assert.Contains("Table Empty has no data skipping", Progress())
        Form.rdoSQLFile.Checked = True
        Form.btnCreateFiles.PerformClick()
        ' In the SQL text file the id key is listed as _ID, while its value 7 still comes from the
        ' row's first position.
        Assert.Contains("INSERT INTO Note(_ID,body) VALUES (7,""hello"");", Written("dbData_AsSQL_Note.txt"))
        Form.rdoTransaction.Checked = True
        Form.btnCreateFiles.PerformClick()
        Assert.Contains("stmt.bindLong(1,7);" & Environment.NewLine & "    stmt.bindString(2,""hello"");", Written("dbDataAsTRN_Note.java"))
        ' Each format writes its own file under its own name. Ordinal order puts dbDataAsTRN
        ' first, because 'A' (65) sorts before '_' (95).
        Assert.Equal({"dbDataAsTRN_Note.java", "dbData_AsCV_Note.java", "dbData_AsSQL_Note.txt"},
                     Directory.GetFiles(Dir, "dbData*").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub IncludeComments()
        CreateFiles(Shop())
        Assert.Contains("    // DataBase Name", Written("Shop_DataBaseHelper.java"))
        ' The header is the two |-separated parts of the class comment, written as two lines of
        ' the block.
        Assert.Contains(" * Class : cls_Person" & Environment.NewLine & " * Created from the database : Shop.db", Written("cls_Person.java"))
        ' With comments off, a new run replaces the files with versions that have no comment lines
        ' at all.
        Form.chkIncludeComments.Checked = False
        Form.btnCreateFiles.PerformClick()
        Assert.DoesNotContain("// DataBase Name", Written("Shop_DataBaseHelper.java"))
        Assert.DoesNotContain("Class : ", Written("cls_Person.java"))
        Assert.DoesNotContain("Value Getter", Written("cls_Person.java"))
    End Sub

    <Fact>
    Public Sub DatabaseVersion()
        Form.nudDBVersion.Value = 3
        CreateFiles(Shop())
        ' The version spin box goes straight into the DATABASE_VERSION constant.
        Assert.Contains("public static final int DATABASE_VERSION = 3;", Written("Shop_DataBaseHelper.java"))
    End Sub

    <Fact>
    Public Sub About()
        Dim text As String = Nothing
        Answering(Sub(d)
                      Dim about As frmAbout = d
                      text = about.lblAbout.Text
                      about.btnClose.PerformClick()
                  End Sub, Sub() Form.btnAbout.PerformClick())
        ' The label joins the product name and the assembly version with a line break.
        Assert.Equal("dbHelperCreator" & vbNewLine & "Version " & GetType(frmMaster).Assembly.GetName.Version.ToString, text)
    End Sub

    <Fact>
    Public Sub ButtonHover()
        ' Invokes the protected OnMouseMove or OnMouseLeave through reflection, so each button
        ' sees the event as if the mouse did it.
        Dim raise = Sub(b As Button, name As String, args As EventArgs) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {args})
        ' A button counts as red when its image's top-left pixel is exactly Color.Red.
        Dim red = Function(b As Button) CType(b.BackgroundImage, Drawing.Bitmap).GetPixel(0, 0).ToArgb = Drawing.Color.Red.ToArgb
        For Each b In Controls(Form).OfType(Of Button)
            ' Hovering turns each of the buttons red, and leaving restores an image that is not
            ' red.
            raise(b, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0))
            Assert.True(red(b), b.Name)
            raise(b, "OnMouseLeave", EventArgs.Empty)
            Assert.False(red(b), b.Name)
        Next
    End Sub
End Class
