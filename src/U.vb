''' <summary>
''' The state that the forms and modules share, and the helpers that write the Java code.
''' </summary>
Module U

    Public dbFullPath As String = String.Empty
    Public dbNameOnly As String = String.Empty
    Public dbNameWithoutExtension As String = String.Empty
    Public dbExtn As String = String.Empty
    Public filesLocation As String = String.Empty
    Public packageName As String = String.Empty
    Public dbVersion As Integer = 1

    Public dbFactory As Common.DbProviderFactory
    Public dbConnection As Common.DbConnection
    Public dbConnected As Boolean = False

    Public dtSchemaTables As New DataTable
    Public dtSchemaColumns As New DataTable
    ' frmMaster_Load adds the columns of these two.
    Public dtFinalColumnSchema As New DataTable
    Public dtPrimaryKeysCount As New DataTable

    Public arrUserTableList As New List(Of String)
    Public arrTablesToCreate As New List(Of String)
    Public arrtablesWithUniquePK As New List(Of String)
    Public arrtablesWithoutUniqueWithPK As New List(Of String)
    Public arrTablesToSkip As New List(Of String)

    ' Empty until the user signs in; btnCreateFiles opens frmLogin while both are empty.
    Public strEmail As String = String.Empty
    Public strPassword As String = String.Empty
    Private savedCredentials As String() = {}

    Public ofd As New OpenFileDialog
    Public fbd As New FolderBrowserDialog

    ''' <summary>The Java keyword for a word written in VB casing: "Public" gives "public".</summary>
    Public Function JK(ByVal word As String) As String
        Return word.ToLower
    End Function

    ''' <summary>The indentation for nesting level n.</summary>
    Public Function PD(ByVal n As Integer) As String
        Return New String(" "c, 4 * n)
    End Function

    ''' <summary>
    ''' A Java comment at indentation level indent: style 0 or 1 is one // line, style 2 a /** */
    ''' block with each |-separated part on its own line. Empty when comments are not wanted.
    ''' </summary>
    Public Function CB(ByVal indent As Integer, ByVal style As Integer, ByVal text As String) As String
        If Not frmMaster.chkIncludeComments.Checked Then Return String.Empty
        If style < 2 Then Return PD(indent) & "// " & text
        Dim sb As New Text.StringBuilder
        sb.AppendLine(PD(indent) & "/**")
        For Each part As String In text.Split("|"c)
            sb.AppendLine(PD(indent) & " * " & part)
        Next
        sb.Append(PD(indent) & " */")
        Return sb.ToString
    End Function

    ''' <summary>Every &lt;SQ&gt; marker becomes a double quote.</summary>
    Public Function SQ(ByVal text As String) As String
        Return text.Replace("<SQ>", Chr(34))
    End Function

    ''' <summary>A value as the text of a Java string literal: backslashes, double quotes and line breaks escaped.</summary>
    Public Function EscapeJava(ByVal text As String) As String
        Return text.Replace("\", "\\").Replace(Chr(34), "\" & Chr(34)).Replace(vbCr, "\r").Replace(vbLf, "\n")
    End Function

    ''' <summary>The SQLite column type for a declared type, by SQLite's affinity rules.</summary>
    Public Function CDATC(ByVal dataType As String) As String
        Dim t As String = dataType.ToLower
        If t.Contains("int") Then Return "INTEGER"
        If t.Contains("char") OrElse t.Contains("clob") OrElse t.Contains("text") Then Return "TEXT"
        If t.Contains("blob") OrElse t.Trim.Length = 0 Then Return "BLOB"
        If t.Contains("real") OrElse t.Contains("floa") OrElse t.Contains("doub") Then Return "REAL"
        Return "NUMERIC"
    End Function

    ''' <summary>The Java type of a column's field, getter and setter.</summary>
    Public Function CDADCL(ByVal dataType As String) As String
        Select Case CDATC(dataType)
            Case "INTEGER" : Return "int"
            Case "TEXT" : Return "String"
            Case "BLOB" : Return "byte[]"
            Case Else : Return "double"
        End Select
    End Function

    ''' <summary>The Cursor getter suffix that returns the CDADCL type.</summary>
    Public Function CDADCL2(ByVal dataType As String) As String
        Select Case CDATC(dataType)
            Case "INTEGER" : Return "Int"
            Case "TEXT" : Return "String"
            Case "BLOB" : Return "Blob"
            Case Else : Return "Double"
        End Select
    End Function

    ''' <summary>
    ''' The kind of a value for the data writers: "int", "real" or "string", which they quote. A
    ''' NUMERIC column may hold text such as a date, so its values are strings.
    ''' </summary>
    Public Function CDADI(ByVal dataType As String) As String
        Select Case CDATC(dataType)
            Case "INTEGER" : Return "int"
            Case "REAL" : Return "real"
            Case Else : Return "string"
        End Select
    End Function

    ''' <summary>A table name made fit for a Java identifier.</summary>
    Public Function RS(ByVal name As String) As String
        Return name.Replace(" ", "")
    End Function

    ''' <summary>Writes the file, replacing one that is there; reports an error and returns False.</summary>
    Public Function WriteFile(ByVal text As String, ByVal path As String) As Boolean
        Try
            IO.File.WriteAllText(path, text)
            Return True
        Catch ex As Exception
            frmMaster.UpdateProgress("Error writing " & path & " : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>The comment at the top of each generated file.</summary>
    Public Function GetClassdetailsComment(ByVal className As String) As String
        Return CB(0, 2, "Class : " & className & "|Created from the database : " & dbNameOnly)
    End Function

    Private Function CredentialsFile() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "dbHelperCreator", "signin.txt")
    End Function

    ''' <summary>Reads the e-mail and password saved by the last sign-in, if any.</summary>
    Public Sub GetPasswords()
        savedCredentials = {}
        If IO.File.Exists(CredentialsFile) Then savedCredentials = IO.File.ReadAllLines(CredentialsFile)
    End Sub

    ''' <summary>Puts what GetPasswords read into strEmail and strPassword.</summary>
    Public Sub RetrieveCredentials()
        If savedCredentials.Length < 2 Then Exit Sub
        strEmail = savedCredentials(0)
        strPassword = savedCredentials(1)
    End Sub

    ''' <summary>Keeps the sign-in and saves it for the next start.</summary>
    Public Sub SaveCredentials(ByVal email As String, ByVal password As String)
        strEmail = email
        strPassword = password
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(CredentialsFile))
        IO.File.WriteAllLines(CredentialsFile, {email, password})
    End Sub

    Public Sub ChangeBGImageToRed(ByVal btn As Button)
        btn.BackgroundImage = My.Resources.Resources._12_red
    End Sub

    Public Sub ChangeBGImageToBlue(ByVal btn As Button)
        btn.BackgroundImage = My.Resources.Resources._12
    End Sub

End Module
