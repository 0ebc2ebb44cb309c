Imports System.Data.OleDb
Partial Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Application.EnableVisualStyles()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The database file must sit beside the executable.
    ''' </summary>
    Public MyPath As String = Application.StartupPath & "\dbDatabase.mdb"
    Public MyConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MyPath)

    Public Sub Calculate()
        Try
            ' DateDiff returns Long. A span beyond Integer range (about 68 years) throws, and
            ' the empty Catch leaves the text as it was.
            Dim Time As Integer = DateDiff(DateInterval.Second, Now, dtpDue.Value)

            Dim Days As Integer
            Dim Hours As Integer
            Dim Minutes As Integer
            Dim Seconds As Integer

            ' This splits the total seconds from the largest unit down, keeping the remainder
            ' at each step; 93784 gives 1 day, 2 hours, 3 minutes, 4 seconds. A past due time
            ' is negative, skips every branch and shows only as negative seconds.
            If Time >= 86400 Then
                Days = Time \ 86400
                Time = Time Mod 86400
            End If

            If Time >= 3600 Then
                Hours = Time \ 3600
                Time = Time Mod 3600
            End If

            If Time >= 60 Then
                Minutes = Time \ 60
                Time = Time Mod 60
            End If

            Seconds = Time

            txtTime.Text = Days & " Days " & Hours & " Hours " & Minutes & " Minutes " & Seconds & " Seconds"
        Catch ex As Exception

        End Try
    End Sub
    Public Sub Populate()
        Try
            Dim MyComm As New OleDbDataAdapter("SELECT * FROM tblDatabase", MyConnection)
            Dim MyData As New DataSet
            MyComm.Fill(MyData, "tblDatabase")

            ' The list holds the rows in table order; columns 1 and 2 are assigned and due.
            Dim MyRow As DataRow = MyData.Tables("tblDatabase").Rows(lstName.SelectedIndex)
            dtpAssign.Value = MyRow.Item(1)
            dtpDue.Value = MyRow.Item(2)

            MyConnection.Close()

            Calculate()
            ' The share of the span from assigned to due that has passed, held within 0 to 100.
            prgProgress.Value = Math.Max(0, Math.Min(100, (Now - dtpAssign.Value).TotalSeconds / (dtpDue.Value - dtpAssign.Value).TotalSeconds * 100))
        Catch ex As Exception
            Dim Msg As String = ex.Message ' this will allow us to see what messages we receive
        End Try
    End Sub
    Public Sub PopulateLBox(ByVal lBox As ListBox, ByVal TableStr As String)
        Try
            ' lstName is cleared first, so when lBox is lstName the empty check always passes
            ' and the list is rebuilt, not appended.
            lstName.Items.Clear()

            Dim strSQL As String = "SELECT * FROM " & TableStr

            Dim MyComm As New System.Data.OleDb.OleDbDataAdapter(strSQL, MyConnection)

            Dim MyData As New DataSet
            MyComm.Fill(MyData, TableStr)

            If lBox.Items.Count = 0 Then
                Dim MyRow As DataRow
                For Each MyRow In MyData.Tables(TableStr).Rows
                    lBox.Items.Add(MyRow.Item(0).ToString)  ' only "Name" will suffice since this is a value within the table and title for "id" as well.
                Next
            End If

            MyConnection.Close()
            MyComm = Nothing

        Catch ex As Exception

        End Try
    End Sub

    Public Sub SaveDB(ByVal TableStr As String, ByVal _Name As String, ByVal _From As Date, ByVal _Until As Date)
        Try
            Dim strSQL As String = "SELECT * FROM " & TableStr
            Dim ObjData As New OleDbDataAdapter(strSQL, MyConnection) ' pulls the table; the query to recieve the records.
            ' The builder attaches to the adapter and supplies the INSERT that Update runs for
            ' the new row.
            Dim MySave As New OleDbCommandBuilder(ObjData) ' makes manipulation easier than using Update queries and code.

            Dim ObjDataSet As New DataSet ' holds the data...much like an array or collection class, depending on your preference. I like this one. Easier to use and access than any array, collection etc.
            ObjData.Fill(ObjDataSet, TableStr) ' Fills most of the recorded values into the table.

            Dim MyRow As DataRow = ObjDataSet.Tables(TableStr).NewRow()
            ' Columns are set by position, so the table's first three columns must be name,
            ' assigned and due, in that order.
            MyRow(0) = _Name ' txtName.Text
            MyRow(1) = _From ' dtpAssign.Value
            MyRow(2) = _Until ' dtpDue.Value
            ObjDataSet.Tables(TableStr).Rows.Add(MyRow)
            ObjData.Update(ObjDataSet, TableStr)

            MyConnection.Close()
            ObjData = Nothing

            MessageBox.Show("Data Saved..")
            PopulateLBox(lstName, "tblDatabase")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load ' Populate and load up the database items.
        PopulateLBox(lstName, "tblDatabase")
    End Sub ' load our database
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The picker values pass through strings and are converted back to Date, so fractions
        ' of a second are dropped.
        SaveDB("tblDatabase", txtName.Text, dtpAssign.Value.ToString, dtpDue.Value.ToString) ' We use .SaveDB here instead of duplicating the code.
        PopulateLBox(lstName, "tblDatabase")
    End Sub ' click to save

    Private Sub lstName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstName.SelectedIndexChanged
        Populate()
    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' Index 1 is the New Assignment tab, so both pickers reset to now whenever that tab is
        ' selected.
        If TabControl1.SelectedIndex = 1 Then
            dtpAssign.Value = Now
            dtpDue.Value = Now
        End If
    End Sub
End Class
