Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports Xunit

' Each test opens frmMain as the program does, on its own copy of the stand-in's database.
Public Class FrmMainTests
    Implements IDisposable

    ''' <summary>
    ''' A new random folder for each test instance; xUnit builds one instance per test, so no two
    ''' tests share a database file, and Dispose deletes the folder.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Database As String = Path.Combine(Folder, "dbDatabase.mdb")
    Private ReadOnly Form As New frmMain()

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    ' Points the form at a copy of the empty database holding these rows (name, assigned, due),
    ' named with a backslash as the program names its own, and shows it.
    Private Sub Open(ParamArray rows As Object()())
        ' File.Copy refuses to overwrite, so Open may run only once per test; the source is the
        ' empty database in the test's build output folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dbDatabase.mdb"), Database)
        Using Db As New SqliteConnection("Data Source=" & Database)
            Db.Open()
            For Each Row In rows
                ' VALUES without column names fills the table's columns in order, so each row must
                ' give name, assigned date and due date in that order.
                Dim Insert As New SqliteCommand("INSERT INTO tblDatabase VALUES (@Name, @Assigned, @Due)", Db)
                Insert.Parameters.AddWithValue("@Name", Row(0))
                Insert.Parameters.AddWithValue("@Assigned", Row(1))
                Insert.Parameters.AddWithValue("@Due", Row(2))
                Insert.ExecuteNonQuery()
            Next
        End Using
        Show()
    End Sub

    Private Sub Show()
        ' The path uses a backslash, as the program's own does; OleDbConnection turns it into the
        ' platform's separator. The connection is set before Show so that whatever the form does
        ' on showing uses this copy.
        Form.MyConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Folder & "\dbDatabase.mdb")
        Form.Show()
        ' Lets pending window messages run so the form has finished appearing before the test goes
        ' on.
        Application.DoEvents()
    End Sub

    Private Function Rows() As List(Of String)
        Dim Found As New List(Of String)
        Using Db As New SqliteConnection("Data Source=" & Database)
            Db.Open()
            Dim Reader = New SqliteCommand("SELECT * FROM tblDatabase", Db).ExecuteReader()
            While Reader.Read()
                ' The "s" format keeps whole seconds, so a saved time of 8:30:15 AM reads back as
                ' 2026-12-14T08:30:15.
                Found.Add(Reader.GetString(0) & "|" & Reader.GetDateTime(1).ToString("s") & "|" & Reader.GetDateTime(2).ToString("s"))
            End While
        End Using
        Return Found
    End Function

    ' Clicks Save and returns the text of the message box it shows, closing the box.
    Private Function ClickSave() As String
        Dim Shown As String = Nothing
        ' The box is modal, so PerformClick returns only once the box is closed; this timer keeps
        ' ticking inside the box's message loop and closes it.
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick,
            Sub()
                For Each Box As Form In Application.OpenForms
                    If Box IsNot Form Then
                        ' Reads the box's text from the private field msgbox_text through
                        ' reflection.
                        Shown = CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
                        Closer.Stop()
                        Box.Close()
                        Exit For
                    End If
                Next
            End Sub
        Closer.Start()
        ' Selects the New Assignment tab before clicking Save.
        Form.TabControl1.SelectedIndex = 1
        Form.cmdSave.PerformClick()
        ' If no box appeared, Shown is still Nothing.
        Closer.Dispose()
        Return Shown
    End Function

    <Fact>
    Public Sub StartOpensTheCurrentAndNewAssignmentTabs()
        Open()
        Assert.True(Form.Visible)
        Assert.Equal({"Current", "New Assignment"}, Form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(Page) Page.Text))
    End Sub

    <Fact>
    Public Sub LoadListsTheSavedNamesInTableOrder()
        ' Algebra comes second although it sorts first, so the list follows table order, not name
        ' order.
        Open({"Essay", #12/1/2026 9:00 AM#, #12/20/2026 5:00 PM#}, {"Algebra", #12/2/2026#, #12/3/2026#})
        Assert.Equal({"Essay", "Algebra"}, Form.lstName.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub SaveStoresTheRowAndListsIt()
        Open({"Essay", #12/1/2026 9:00 AM#, #12/20/2026 5:00 PM#})
        Form.txtName.Text = "Lab report"
        Form.dtpAssign.Value = #12/14/2026 8:30:15 AM#
        Form.dtpDue.Value = #12/18/2026 11:45:00 PM#
        Assert.Equal("Data Saved..", ClickSave())
        Assert.Equal({"Essay|2026-12-01T09:00:00|2026-12-20T17:00:00", "Lab report|2026-12-14T08:30:15|2026-12-18T23:45:00"}, Rows())
        Assert.Equal({"Essay", "Lab report"}, Form.lstName.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub SaveWithTheDatabaseMissingShowsTheProvidersErrorAndSavesNothing()
        ' No database is copied here, so the connection's FailIfMissing refuses the file; the test
        ' then checks that the error was shown and that no file was created.
        Show()
        Form.txtName.Text = "Lab report"
        Dim Message As String = ClickSave()
        Assert.NotEqual("Data Saved..", Message)
        Assert.Contains("database file", Message)
        Assert.False(File.Exists(Database))
        Assert.Empty(Form.lstName.Items)
    End Sub

    <Fact>
    Public Sub OpeningNewAssignmentResetsBothPickersToNow()
        Open()
        Form.dtpAssign.Value = #1/2/2020#
        Form.dtpDue.Value = #1/3/2020#
        Form.TabControl1.SelectedIndex = 1
        ' Raises the tab control's Click through its protected OnClick, which PerformClick doesn't
        ' offer.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.TabControl1, {EventArgs.Empty})
        Assert.InRange(Form.dtpAssign.Value, Now.AddSeconds(-5), Now)
        Assert.InRange(Form.dtpDue.Value, Now.AddSeconds(-5), Now)
    End Sub

    <Fact>
    Public Sub SelectingAnAssignmentShowsTheTimeLeftAndTheShareOfTimePassed()
        Dim Start As Date = Now
        ' Drops the fraction of a second so Start is whole seconds and the shown seconds match the
        ' stored rows.
        Start = Start.AddTicks(-(Start.Ticks Mod TimeSpan.TicksPerSecond))
        ' Essay: 93784 s is 1 day 2 h 3 min 4 s; 259200 s of 352984 s have passed, 0.734, so 73.
        ' Late is past due and Later hasn't begun.
        Open({"Late", Start.AddDays(-1), Start.AddSeconds(-10)},
             {"Essay", Start.AddDays(-3), Start.AddSeconds(93784)},
             {"Later", Start.AddDays(1), Start.AddDays(2)})
        Form.txtName.Text = "being typed"
        ' The seconds shown may be short of the row's by as many whole seconds as have passed since Start.
        Dim Shown = Function(Text As String, Last As Integer) Enumerable.Range(0, CInt(Math.Ceiling((Now - Start).TotalSeconds)) + 1).Select(Function(Passed) Text & (Last - Passed) & " Seconds")
        Form.lstName.SelectedIndex = 1
        Assert.Contains(Form.txtTime.Text, Shown("1 Days 2 Hours 3 Minutes ", 4))
        Assert.Equal("being typed", Form.txtName.Text)
        Assert.Equal(73, Form.prgProgress.Value)  ' 3 days of 3 days and 93784 seconds
        Form.lstName.SelectedIndex = 0
        Assert.Contains(Form.txtTime.Text, Shown("0 Days 0 Hours 0 Minutes ", -10))
        Assert.Equal(100, Form.prgProgress.Value)
        Form.lstName.SelectedIndex = 2
        Assert.Equal(0, Form.prgProgress.Value)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        ' Removes the copied database along with the folder.
        Directory.Delete(Folder, True)
    End Sub
End Class
