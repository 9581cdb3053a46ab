Imports System.Data
Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Shows the report data that the MDB exporter wrote: every table of the database at mdbPath, or,
''' when mdbPath is empty, of the default copy the exporter leaves in templatesDir (_&lt;template&gt;.mdb,
''' the newest one). The database is read through the same OleDb Jet provider the exporters use.
''' When the database is absent the form says so and opens no connection.
''' </summary>
Public Class PrintForm
    Inherits System.Windows.Forms.Form

    Public LanguageIsGreek As Boolean
    ''' <summary>The database shown, or "" when none was found.</summary>
    Public MdbFile As String = ""

    Friend WithEvents MessageLabel As New Label
    Friend WithEvents Tables As New TabControl

    Public Sub New(ByVal templatesDir As String, ByVal _LanguageIsGreek As Boolean, ByVal mdbPath As String)
        MyBase.New()
        LanguageIsGreek = _LanguageIsGreek
        Me.ClientSize = New Size(800, 560)
        Me.StartPosition = FormStartPosition.CenterScreen
        MessageLabel.Dock = DockStyle.Top
        MessageLabel.Height = 24
        MessageLabel.TextAlign = ContentAlignment.MiddleLeft
        Tables.Dock = DockStyle.Fill
        Me.Controls.Add(Tables)
        Me.Controls.Add(MessageLabel)
        If LanguageIsGreek Then
            Me.Text = "Αποτελέσματα"
        Else
            Me.Text = "Report"
        End If

        Dim file As String = mdbPath
        If file = "" Then file = DefaultCopy(templatesDir)
        If file = "" OrElse Not System.IO.File.Exists(file) Then
            If file = "" Then file = templatesDir
            If LanguageIsGreek Then
                MessageLabel.Text = "Δεν βρέθηκε η βάση δεδομένων της αναφοράς: " & file
            Else
                MessageLabel.Text = "The report database was not found: " & file
            End If
            Exit Sub
        End If
        MdbFile = file
        MessageLabel.Text = MdbFile
        ReadTables()
    End Sub

    ''' <summary>The newest _*.mdb in templatesDir, or "" when there is none.</summary>
    Private Function DefaultCopy(ByVal templatesDir As String) As String
        If templatesDir = "" OrElse Not Directory.Exists(templatesDir) Then Return ""
        Dim newest As String = ""
        For Each f As String In Directory.GetFiles(templatesDir, "_*.mdb")
            If newest = "" OrElse System.IO.File.GetLastWriteTime(f) > System.IO.File.GetLastWriteTime(newest) Then newest = f
        Next
        Return newest
    End Function

    ''' <summary>One tab with a read-only grid per table of the database.</summary>
    Private Sub ReadTables()
        Dim Conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MdbFile)
        Try
            Conn.Open()
            Dim schema As DataTable = Conn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            For Each row As DataRow In schema.Rows
                Dim name As String = CStr(row("TABLE_NAME"))
                Dim table As New DataTable(name)
                Dim adapter As New OleDbDataAdapter("SELECT * FROM [" & name & "]", Conn)
                adapter.Fill(table)
                Dim grid As New DataGridView
                grid.Dock = DockStyle.Fill
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.DataSource = table
                Dim page As New TabPage(name)
                page.Controls.Add(grid)
                Tables.TabPages.Add(page)
            Next
        Catch ex As Exception
            MessageLabel.Text = MdbFile & ": " & ex.Message
        Finally
            Conn.Close()
        End Try
    End Sub

End Class
