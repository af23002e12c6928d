' The running site (scripts/start.sh) and its database and mail folder, shared by all the tests:
' the database gets db/schema.sql again and the mail folder is emptied before the first test.
Public Class Site

    Public Const PageUrl As String = "http://127.0.0.1:8080/Insurance/ExtendPreApproval.aspx"
    ''' <summary>
    ''' The tests use the same database as the site, so they can add rows and read the results.
    ''' </summary>
    Public Const ConnectionString As String = "Host=localhost;Port=5432;Database=cas;Username=cas;Password=cas"

    ''' <summary>
    ''' Found by walking up from the test binaries, so the tests find the schema from any build
    ''' output folder.
    ''' </summary>
    Public Shared ReadOnly RepositoryRoot As String = FindRepositoryRoot()
    Public Shared ReadOnly MailFolder As String = Path.Combine(RepositoryRoot, "run", "mail", "new")

    ''' <summary>
    ''' xUnit builds this once for the "Site" collection, before its first test, so the reset
    ''' happens once and the tests share every change they make.
    ''' </summary>
    Public Sub New()
        ExecuteSql(File.ReadAllText(Path.Combine(RepositoryRoot, "db", "schema.sql")))
        If Directory.Exists(MailFolder) Then
            For Each sFile As String In Directory.GetFiles(MailFolder)
                File.Delete(sFile)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs a whole script as one command; Npgsql accepts statements separated by semicolons, which
    ''' the schema file and the combined inserts need.
    ''' </summary>
    Public Shared Sub ExecuteSql(ByVal sql As String)
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' The columns of one pre-approval request, by name.
    Public Shared Function ReadRequest(ByVal slNo As Integer) As Dictionary(Of String, Object)
        ' Keys ignore case because PostgreSQL reports unquoted column names in lower case, while
        ' the tests name them in upper case.
        Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand("SELECT * FROM INSURANCE_PREREQUEST_MASTER WHERE INSPRE_SLNO = @slno", con)
                cmd.Parameters.AddWithValue("slno", slNo)
                Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                    ' The serial number must exist; with no row, GetValue throws.
                    reader.Read()
                    For i As Integer = 0 To reader.FieldCount - 1
                        row(reader.GetName(i)) = reader.GetValue(i)
                    Next
                End Using
            End Using
        End Using
        Return row
    End Function

    ' The mails that the mail server holds for that address.
    Public Shared Function MailsTo(ByVal address As String) As List(Of String)
        ' No folder means no mail has been delivered yet.
        If Not Directory.Exists(MailFolder) Then Return New List(Of String)
        ' Matches a whole "To:" header line for exactly that address; the optional \r allows CRLF
        ' line ends, because in Multiline mode $ matches only before \n.
        Return Directory.GetFiles(MailFolder).Select(Function(f) File.ReadAllText(f)).
            Where(Function(m) Regex.IsMatch(m, "^To: " & Regex.Escape(address) & "\r?$", RegexOptions.Multiline)).ToList()
    End Function

    Private Shared Function FindRepositoryRoot() As String
        Dim dir As String = AppContext.BaseDirectory
        ' If no folder above holds db/schema.sql, GetDirectoryName reaches Nothing at the root and
        ' the next Path.Combine throws.
        Do Until File.Exists(Path.Combine(dir, "db", "schema.sql"))
            dir = Path.GetDirectoryName(dir)
        Loop
        Return dir
    End Function

End Class

''' <summary>
''' Gives every class marked Collection("Site") the one shared Site; xUnit runs the tests of one
''' collection one after another, so they take turns on the data.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class
