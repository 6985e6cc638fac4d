<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts frmMaster's default instance as the program does, in a fresh folder, and drives it the
''' way a user does; a test answers each modal window with a timer.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "dbhc-" & Guid.NewGuid.ToString("N"))
    Protected Form As frmMaster

    Protected Sub New()
        Directory.CreateDirectory(Dir)
        ' The saved sign-in goes to this test's own application-data folder.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Dir, "config"))
        Restart()
    End Sub

    ''' <summary>Closes the window and starts the program again with the state of a new process.</summary>
    Protected Sub Restart()
        Global.dbHelperCreator.My.MyProject.Forms.frmMaster = Nothing
        U.strEmail = String.Empty
        U.strPassword = String.Empty
        U.dbConnected = False
        U.dtFinalColumnSchema = New DataTable
        U.dtPrimaryKeysCount = New DataTable
        Form = Global.dbHelperCreator.My.MyProject.Forms.frmMaster
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.dbHelperCreator.My.MyProject.Forms.frmMaster = Nothing
        Directory.Delete(Dir, True)
    End Sub

    ''' <summary>Makes an SQLite file in the test's folder from the statements given.</summary>
    Protected Function MakeDb(name As String, ParamArray statements As String()) As String
        Dim file As String = Path.Combine(Dir, name)
        Using c As New System.Data.SQLite.SQLiteConnection("Data Source=" & file)
            c.Open()
            For Each sql As String In statements
                Using cmd = c.CreateCommand()
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return file
    End Function

    ''' <summary>Runs act; the first modal window that opens meanwhile is handed to answer.</summary>
    Protected Shared Sub Answering(answer As Action(Of Form), act As Action)
        Dim answered As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                               If d Is Nothing OrElse answered Then Exit Sub
                               answered = True
                               t.Stop()
                               answer(d)
                           End Sub
        t.Start()
        act()
        t.Stop()
        Assert.True(answered, "no modal window opened")
    End Sub

    ''' <summary>Runs act and returns the text of the message box it shows, closing it.</summary>
    Protected Shared Function MessageOf(act As Action) As String
        Dim text As String = Nothing
        Answering(Sub(d)
                      text = d.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d)
                      d.Close()
                  End Sub, act)
        Return text
    End Function

    Protected Shared Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ''' <summary>Chooses the file through the "SQLite File" menu item and the open-file dialog.</summary>
    Protected Sub ChooseDatabase(file As String)
        U.ofd.InitialDirectory = Path.GetDirectoryName(file)
        Form.btnChooseInputFile.PerformClick()
        Answering(Sub(d)
                      Controls(d).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                      Controls(d).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                  End Sub, Sub() Form.TSMSQLiteFile.PerformClick())
        Form.ContextMenuStrip1.Close()
    End Sub

    ''' <summary>The first Create files click opens frmLogin, answered here with OK.</summary>
    Protected Sub SignIn(Optional email As String = "dev@example.com", Optional password As String = "secret")
        Answering(Sub(d)
                      Dim login As frmLogin = d
                      login.txtEmail.Text = email
                      login.txtPassword.Text = password
                      login.btnOK.PerformClick()
                  End Sub, Sub() Form.btnCreateFiles.PerformClick())
    End Sub

    ''' <summary>Signs in, chooses and connects the database, and creates the files.</summary>
    Protected Sub CreateFiles(file As String)
        If U.strEmail.Length = 0 Then SignIn()
        ChooseDatabase(file)
        Form.btnConnect.PerformClick()
        Form.btnCreateFiles.PerformClick()
    End Sub

    Protected Function Written(name As String) As String
        Return IO.File.ReadAllText(Path.Combine(Dir, name))
    End Function

    Protected Function Progress() As String
        Return String.Join("", Form.lbxProgress.Items.Cast(Of String))
    End Function

End Class
