' Copies an Access template database to an output path and then writes rows into named tables of
' that copy through the Jet OLE DB provider. The constructor must run first: it picks the template
' directory, checks that the template exists, copies it over the output file and stores the copy's
' path in dbFile, which every insert method reads. Each insert method opens a fresh connection to
' dbFile, fills a positional parameterized INSERT, executes it and closes the connection in
' Finally. Outputs differs from the rest by writing two tables per load case, for all load cases
' or for one named load case.
Imports System.Data.OleDb
Imports System.IO
Imports UILibrary

Public Class BeamOnBeamMDB_Exporter

    ''' <summary>
    ''' Default template folder is a sibling of the startup folder. For example, if StartupPath is
    ''' C:\App\bin, LastIndexOf finds the separator before "bin", Substring keeps C:\App and workDir
    ''' becomes C:\App\mdb_templates. This needs StartupPath to contain a directory separator. The
    ''' constructor may replace this value.
    ''' </summary>
    Public workDir As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates"
    ''' <summary>
    ''' Reassigned by every insert method, so between calls it only refers to the connection created
    ''' by the most recent insert. That connection is already closed when the method returns.
    ''' </summary>
    Private Conn As OleDbConnection
    Private tmplFilename As String = "BeamOnBeam.mdb"
    Private connection As BeamOnBeamConnection
    ''' <summary>
    ''' Full path of the copied database, set once in the constructor. Every insert method builds
    ''' its connection string from this value, so all rows go to the same file.
    ''' </summary>
    Private dbFile As String

    ''' <summary>
    ''' Prepares the output database before any insert can run. OutputDir and FileName work as a
    ''' pair, and mdb_dir only changes where the template is read from.
    ''' </summary>
    Public Sub New(ByVal _connection As BeamOnBeamConnection, Optional ByVal OutputDir As String = "", Optional ByVal FileName As String = "", Optional ByVal mdb_dir As String = "")
        'If mdb_dir was specified by user, override the default workDir
        If Not mdb_dir = "" Then
            workDir = mdb_dir
        End If

        connection = _connection

        Dim tmplFile As String = workDir & "\" & tmplFilename
        Dim outFile As String

        ' With no OutputDir the copy goes next to the template with a leading underscore, e.g.
        ' C:\App\mdb_templates\_BeamOnBeam.mdb, and FileName is ignored. Otherwise the copy is
        ' OutputDir\FileName, so the caller must supply both.
        If OutputDir = "" Then
            outFile = workDir & "\_" & tmplFilename
        Else
            outFile = OutputDir & "\" & FileName
        End If

        ' The existence check comes before the copy so a missing template produces this message
        ' naming the expected path.
        If Not System.IO.File.Exists(tmplFile) Then
            Throw New ApplicationException(tmplFile & " template file was not found in application directory.")
        End If

        ' Overwrite is True, so an existing output file is replaced by a fresh copy of the
        ' template. Rows written through an earlier exporter to the same path are lost.
        File.Copy(tmplFile, outFile, True)

        dbFile = outFile

    End Sub
    ''' <summary>
    ''' Inserts one row of section and material properties into the table given by name. The name is
    ''' placed inside square brackets, so it may contain spaces but must match a table in the
    ''' template.
    ''' </summary>
    Public Sub Member(ByVal name As String, ByVal values As Membervalues)

        ' Each call opens its own connection, so calls are independent and the file is not held
        ' open between them.
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' OLE DB markers are positional: the 25 parameters added below bind to these 25 columns
        ' strictly in the order they are added, and their empty names play no part. Adding,
        ' removing or reordering a column means changing both lists together.
        Dim loQuery As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy],[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            Conn.Open()
            With values
                Dim cmd As New OleDbCommand(loQuery, Conn)
                cmd.CommandType = CommandType.Text
                Dim SectionName As String 'To handle in welded profiles
                ' For welded profiles the stored SectionName is the literal text "Welded" rather
                ' than the profile's own name. The Welded flag itself is still written separately
                ' below.
                If .Welded Then
                    SectionName = "Welded"
                Else
                    SectionName = .SectionName
                End If
                With cmd.Parameters
                    ' ID is always 1, so every row this method writes to a table carries the same
                    ' ID.
                    .Add("", OleDbType.Integer).Value = 1
                    .Add("", OleDbType.LongVarChar).Value = SectionName
                    .Add("", OleDbType.LongVarChar).Value = values.SteelQuality
                    .Add("", OleDbType.Double).Value = values.h
                    .Add("", OleDbType.Double).Value = values.b
                    .Add("", OleDbType.Double).Value = values.tf
                    .Add("", OleDbType.Double).Value = values.tw
                    .Add("", OleDbType.Double).Value = values.d
                    .Add("", OleDbType.Double).Value = values.t
                    .Add("", OleDbType.Boolean).Value = values.Welded
                    .Add("", OleDbType.Double).Value = values.r
                    .Add("", OleDbType.Double).Value = values.r_weld
                    .Add("", OleDbType.Double).Value = values.fy
                    .Add("", OleDbType.Double).Value = values.fu
                    .Add("", OleDbType.Double).Value = values.Area
                    .Add("", OleDbType.Double).Value = values.Iy
                    .Add("", OleDbType.Double).Value = values.Iz
                    .Add("", OleDbType.Double).Value = values.Iradiusy
                    .Add("", OleDbType.Double).Value = values.Iradiusz
                    .Add("", OleDbType.Double).Value = values.Wply
                    .Add("", OleDbType.Double).Value = values.Wplz
                    ' The four shape flags are written as separate Boolean columns, in the same
                    ' order as IsI, IsH, IsO and IsO2 in the column list.
                    .Add("", OleDbType.Boolean).Value = values.isI
                    .Add("", OleDbType.Boolean).Value = values.isH
                    .Add("", OleDbType.Boolean).Value = values.isO
                    .Add("", OleDbType.Boolean).Value = values.isO2
                End With
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Any failure from Open or ExecuteNonQuery goes back to the caller. Finally still
            ' closes the connection first.
            Throw ex
        Finally
            ' Runs on success and on failure, so the database file is released after every call.
            Conn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Inserts one leg channel row into the table given by name. It uses the same welded-name
    ''' substitution and fixed ID of 1 as Member, but has 17 columns with a different order: d, b,
    ''' t, L, then strengths, then section values.
    ''' </summary>
    Public Sub LegChannel(ByVal name As String, ByVal values As LegChannelvalues)

        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim loQuery As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            Conn.Open()
            With values
                Dim cmd As New OleDb.OleDbCommand(loQuery, Conn)
                cmd.CommandType = CommandType.Text
                Dim SectionName As String 'To handle in welded profiles
                ' As in Member, a welded part is stored under the section name "Welded".
                If .Welded Then
                    SectionName = "Welded"
                Else
                    SectionName = .SectionName
                End If
                With cmd.Parameters
                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = SectionName
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.SteelQuality
                    ' The order here is d, b, t, L, which differs from Member. Each Add must stay
                    ' aligned with the column list in the query.
                    .Add("", OleDb.OleDbType.Double).Value = values.d
                    .Add("", OleDb.OleDbType.Double).Value = values.b
                    .Add("", OleDb.OleDbType.Double).Value = values.t
                    .Add("", OleDb.OleDbType.Double).Value = values.L
                    .Add("", OleDb.OleDbType.Double).Value = values.fy
                    .Add("", OleDb.OleDbType.Double).Value = values.fu
                    .Add("", OleDb.OleDbType.Boolean).Value = values.Welded
                    .Add("", OleDb.OleDbType.Double).Value = values.Area
                    .Add("", OleDb.OleDbType.Double).Value = values.Iy
                    .Add("", OleDb.OleDbType.Double).Value = values.Iz
                    .Add("", OleDb.OleDbType.Double).Value = values.Wply
                    .Add("", OleDb.OleDbType.Double).Value = values.Wplz
                    .Add("", OleDb.OleDbType.Double).Value = values.Iradiusy
                    .Add("", OleDb.OleDbType.Double).Value = values.Iradiusz
                End With
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one bolt row. There is no section name substitution; Type and Quality are written as
    ''' text exactly as given.
    ''' </summary>
    Public Sub Bolt(ByVal name As String, ByVal values As Boltvalues)

        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim loQuery As String = "INSERT INTO [" & name & "] ([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            Conn.Open()
            With values
                Dim cmd As New OleDb.OleDbCommand(loQuery, Conn)
                cmd.CommandType = CommandType.Text
                With cmd.Parameters
                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.Type
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.Quality
                    .Add("", OleDb.OleDbType.Double).Value = values.BoltArea
                    .Add("", OleDb.OleDbType.Double).Value = values.BoltEffectiveArea
                    ' CustomDims, OversizeHoles and UseAs are stored as Boolean columns, while the
                    ' dimensions and strengths that follow are Double.
                    .Add("", OleDb.OleDbType.Boolean).Value = values.CustomDims
                    .Add("", OleDb.OleDbType.Boolean).Value = values.OversizeHoles
                    .Add("", OleDb.OleDbType.Boolean).Value = values.UseAs
                    .Add("", OleDb.OleDbType.Double).Value = values.d
                    .Add("", OleDb.OleDbType.Double).Value = values.d0
                    .Add("", OleDb.OleDbType.Double).Value = values.dn
                    .Add("", OleDb.OleDbType.Double).Value = values.dw
                    .Add("", OleDb.OleDbType.Double).Value = values.fyb
                    .Add("", OleDb.OleDbType.Double).Value = values.fub
                    .Add("", OleDb.OleDbType.Double).Value = values.th
                    .Add("", OleDb.OleDbType.Double).Value = values.tn
                    .Add("", OleDb.OleDbType.Double).Value = values.tw
                End With
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one plate row with its bolt layout into the table given by name. The template table
    ''' has 11 columns, and SteelQuality comes last instead of second.
    ''' </summary>
    Public Sub PlateBolts(ByVal name As String, ByVal values As PlateBoltsValues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim loQuery As String = "INSERT INTO [" & name & "] ([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos],[SteelQuality]) VALUES (?,?,?,?,?,?,?,?,?,?,?)"

        Try
            Conn.Open()
            With values
                Dim cmd As New OleDb.OleDbCommand(loQuery, Conn)
                cmd.CommandType = CommandType.Text
                With cmd.Parameters
                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.Double).Value = values.height
                    .Add("", OleDb.OleDbType.Double).Value = values.width
                    .Add("", OleDb.OleDbType.Double).Value = values.thickness
                    ' Columns and Rows are bound as Integer, unlike the Double dimensions around
                    ' them, so the values must fit the column's integer type.
                    .Add("", OleDb.OleDbType.Integer).Value = values.Columns
                    .Add("", OleDb.OleDbType.Integer).Value = values.Rows
                    .Add("", OleDb.OleDbType.Double).Value = values.e1
                    .Add("", OleDb.OleDbType.Double).Value = values.e1tonos
                    .Add("", OleDb.OleDbType.Double).Value = values.e2
                    .Add("", OleDb.OleDbType.Double).Value = values.e2tonos
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.SteelQuality
                End With
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one end plate row. The bolt layout is split into three zones (up, beside, below),
    ''' each with its own rows, columns and edge distances, followed by strengths, h_over and the
    ''' four shape flags.
    ''' </summary>
    Public Sub EndPlateBolts(ByVal name As String, ByVal values As EndplateBoltsvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        Dim loQuery As String = "INSERT INTO [" & name & "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            Conn.Open()

            With values
                Dim cmd As New OleDb.OleDbCommand(loQuery, Conn)
                cmd.CommandType = CommandType.Text

                With cmd.Parameters
                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.SteelQuality
                    .Add("", OleDb.OleDbType.Double).Value = values.height
                    .Add("", OleDb.OleDbType.Double).Value = values.width
                    .Add("", OleDb.OleDbType.Double).Value = values.thickness
                    ' The six count parameters go in the fixed order RowsUp, ColumnsUp,
                    ' RowsBeside, ColumnsBeside, RowsBelow, ColumnsBelow, matching the column list
                    ' pair by pair.
                    .Add("", OleDb.OleDbType.Integer).Value = values.RowsUp
                    .Add("", OleDb.OleDbType.Integer).Value = values.ColumnsUp
                    .Add("", OleDb.OleDbType.Integer).Value = values.RowsBeside
                    .Add("", OleDb.OleDbType.Integer).Value = values.ColumnsBeside
                    .Add("", OleDb.OleDbType.Integer).Value = values.RowsBelow
                    .Add("", OleDb.OleDbType.Integer).Value = values.ColumnsBelow
                    .Add("", OleDb.OleDbType.Double).Value = values.e1
                    .Add("", OleDb.OleDbType.Double).Value = values.e2up
                    .Add("", OleDb.OleDbType.Double).Value = values.e2tonosup
                    .Add("", OleDb.OleDbType.Double).Value = values.e2beside
                    .Add("", OleDb.OleDbType.Double).Value = values.e2tonosbeside
                    .Add("", OleDb.OleDbType.Double).Value = values.e2below
                    .Add("", OleDb.OleDbType.Double).Value = values.e2tonosbelow
                    .Add("", OleDb.OleDbType.Double).Value = values.fy
                    .Add("", OleDb.OleDbType.Double).Value = values.fu
                    .Add("", OleDb.OleDbType.Double).Value = values.h_over
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isI
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isH
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isO
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isO2
                End With
                cmd.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts general connection data taken directly from the connection object passed in, not
    ''' from the one stored by the constructor.
    ''' </summary>
    Public Sub Other(ByVal name As String, ByVal values As BeamOnBeamConnection)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim loQuery As String = "INSERT INTO [" & name & "] ([ID],[ProjectName],[ConnectionName],[c],[u],[w],[r]) VALUES (?,?,?,?,?,?,?)"

        Try
            Conn.Open()
            With values
                Dim cmd As New OleDb.OleDbCommand(loQuery, Conn)
                cmd.CommandType = CommandType.Text
                With cmd.Parameters
                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.ProjectName
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.ConnectionName
                    ' c, u, w and r are all bound as text (LongVarChar), whatever their type on
                    ' the connection object.
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.c
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.u
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.w
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.r
                End With
                cmd.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes results for load cases into two tables: name1 gets the load case ID and its V value,
    ''' and name2 gets the computed strengths, capacities and the fail flag. It assumes
    ''' values.Outputs holds one entry per load case, in the same order as values.LoadCases.
    ''' </summary>
    Public Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As BeamOnBeamConnection, ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Unlike the other methods, the table names here are not bracketed, so name1 and name2
        ' must be usable as bare table identifiers.
        Dim loQuery1 As String = "INSERT INTO " & name1 & "([LoadCase],[V]) VALUES (?,?)"
        Dim loQuery2 As String = "INSERT INTO " & name2 & "([LoadCase],[ShearStrengthMain],[ShearMainCapacity],[BearingStrengthMain],[BearingMainCapacity],[ShearStrengthSec],[ShearSecCapacity],[BearingStrengthSec],[BearingSecCapacity],[MomentStrengthAngle],[MomentAngleCapacity],[ShearStrengthAngle],[ShearAngleCapacity],[DivulsionStrengthSecBeam],[DivulsionSecBeamCapacity],[DivulsionStrengthSecLegChannel],[DivulsionSecLegChannelCapacity],[DivulsionStrengthMainLegChannel],[DivulsionMainLegChannelCapacity],[Fails]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            Conn.Open()
            With values
                Dim cmd1 As New OleDb.OleDbCommand(loQuery1, Conn)
                ' Both commands share the one open connection and are reused for every load case
                ' by refilling their parameters.
                Dim cmd2 As New OleDb.OleDbCommand(loQuery2, Conn)
                cmd1.CommandType = CommandType.Text
                cmd2.CommandType = CommandType.Text
                ' Index into values.Outputs that moves in step with the position in
                ' values.LoadCases.
                Dim c As Integer = 0
                ' When AllLoadCases is set, every load case gets one row in each table and
                ' LoadCaseName is ignored.
                If AllLoadCases Then
                    For Each LC As LoadCaseV In values.LoadCases
                        With cmd1.Parameters
                            .Add("", OleDb.OleDbType.LongVarChar).Value = LC.ID
                            .Add("", OleDb.OleDbType.Double).Value = LC.Ved
                            cmd1.ExecuteNonQuery()
                            ' Clearing after each execute is required: otherwise the next load
                            ' case would append a third and fourth parameter to this two-marker
                            ' query.
                            cmd1.Parameters.Clear()
                        End With
                        'Outputs
                        With cmd2.Parameters
                            .Add("", OleDb.OleDbType.LongVarChar).Value = LC.ID
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearStrengthMain
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearMainCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingStrengthMain
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingMainCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearStrengthSec
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearSecCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingStrengthSec
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingSecCapacity
                            ' Only this value is scaled before storage. For example, a
                            ' MomentStrengthAngle of 25000 is written as 25, while
                            ' MomentAngleCapacity beside it is written unscaled.
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).MomentStrengthAngle / 1000
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).MomentAngleCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearStrengthAngle
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearAngleCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionStrengthSecBeam
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionSecBeamCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionStrengthSecLegChannel
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionSecLegChannelCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionStrengthMainLegChannel
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionMainLegChannelCapacity
                            ' The row's Fails column is filled from ComboFails.
                            .Add("", OleDb.OleDbType.Boolean).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ComboFails
                            cmd2.ExecuteNonQuery()
                            ' As with cmd1, clearing keeps exactly 20 parameters for the next load
                            ' case.
                            cmd2.Parameters.Clear()
                        End With
                        c += 1
                    Next
                    ' Exit Sub leaves from inside Try, so Finally still closes the connection. It
                    ' also keeps the single-case loop below from running.
                    Exit Sub
                End If

                ' Single load case path. Each load case whose ID equals LoadCaseName is written,
                ' so duplicate IDs give several rows and no match writes nothing.
                For Each LC As LoadCaseV In values.LoadCases
                    ' The comparison follows the module's string compare setting.
                    If LC.ID = LoadCaseName Then
                        With cmd1.Parameters
                            .Add("", OleDb.OleDbType.LongVarChar).Value = LC.ID
                            .Add("", OleDb.OleDbType.Double).Value = LC.Ved
                            cmd1.ExecuteNonQuery()
                            cmd1.Parameters.Clear()
                        End With
                        'Outputs
                        With cmd2.Parameters
                            .Add("", OleDb.OleDbType.LongVarChar).Value = LC.ID
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearStrengthMain
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearMainCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingStrengthMain
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingMainCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearStrengthSec
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearSecCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingStrengthSec
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).BearingSecCapacity
                            ' The same divide by 1000 as in the all-cases branch, so both paths
                            ' store the moment in the same scale.
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).MomentStrengthAngle / 1000
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).MomentAngleCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearStrengthAngle
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ShearAngleCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionStrengthSecBeam
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionSecBeamCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionStrengthSecLegChannel
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionSecLegChannelCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionStrengthMainLegChannel
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(c), BeamOnBeamOutputs).DivulsionMainLegChannelCapacity
                            .Add("", OleDb.OleDbType.Boolean).Value = CType(values.Outputs(c), BeamOnBeamOutputs).ComboFails
                            cmd2.ExecuteNonQuery()
                            cmd2.Parameters.Clear()
                        End With
                    End If
                    ' c advances for every load case, matched or not, so Outputs(c) stays paired
                    ' with the current load case. For example, if the third load case matches, c
                    ' is 2 when its outputs are read.
                    c += 1
                Next
            End With
        Catch ex As Exception
            ' The exception goes back to the caller after Finally. Rows already executed for
            ' earlier load cases stay in the file, because no transaction is used.
            Throw ex
        Finally
            ' Closes the shared connection whichever path ended the method: the early Exit Sub,
            ' the end of the single-case loop, or an exception.
            Conn.Close()
        End Try
    End Sub

End Class
