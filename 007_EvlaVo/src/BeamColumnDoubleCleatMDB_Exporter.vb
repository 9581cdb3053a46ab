' Copies an Access database template to an output file, then fills its tables through Jet OLE DB,
' one INSERT per call. The constructor settles the template and destination paths, overwrites the
' destination with the template and keeps its path in dbFile. Each public method then opens its
' own connection to that file, binds positional parameters in the exact order of its column list,
' runs the insert and closes the connection in Finally. A caller must construct the exporter
' first, then call the insert methods in any order; each method only needs dbFile and the
' caller-supplied table name.
#Region "Imports"

Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports UILibrary

#End Region

#Region "Class BeamColumnDoubleCleatMDB_Exporter"

Public Class BeamColumnDoubleCleatMDB_Exporter

#Region "Public Fields"

    ''' <summary>
    ''' Folder holding the template: the parent of the startup folder plus "\mdb_templates", so a
    ''' startup path ending in "\App\bin" gives "\App\mdb_templates". The constructor can replace it
    ''' through mdb_dir. Substring would throw if the startup path held no separator, because
    ''' LastIndexOf would return -1.
    ''' </summary>
    Public workDir As String = System.Windows.Forms.Application.StartupPath.Substring(0, System.Windows.Forms.Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\mdb_templates"

#End Region

#Region "Private Fields"

    ''' <summary>
    ''' Shared by every insert method: each one assigns a new connection here at its start and
    ''' closes it in its Finally block, so no connection stays open between calls.
    ''' </summary>
    Private Conn As OleDbConnection
    ''' <summary>
    ''' Template name, also reused to build the default output name by prefixing an underscore.
    ''' </summary>
    Private tmplFilename As String = "BeamColumnDoubleCleat.mdb"
    Private connection As BeamColumnDoubleCleatConnection
    ''' <summary>
    ''' Full path of the copied database, set once by the constructor and used as the Data Source by
    ''' every insert method.
    ''' </summary>
    Private dbFile As String

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Resolves paths before copying. With OutputDir empty the copy goes next to the template, for
    ''' example workDir + "\_BeamColumnDoubleCleat.mdb"; otherwise it is OutputDir + "\" + FileName,
    ''' so FileName must carry the file name and extension when OutputDir is given. mdb_dir, when
    ''' not empty, is applied first so both paths use it.
    ''' </summary>
    Public Sub New(ByVal _connection As BeamColumnDoubleCleatConnection, Optional ByVal OutputDir As String = "", Optional ByVal FileName As String = "", Optional ByVal mdb_dir As String = "")
        If mdb_dir <> "" Then workDir = mdb_dir

        connection = _connection

        Dim _sourceFile As String = workDir + "\" + tmplFilename
        Dim _dbFile As String
        If OutputDir = "" Then
            _dbFile = workDir + "\_" + tmplFilename
        Else
            _dbFile = OutputDir + "\" + FileName
        End If

        ' The template is checked before copying, so a missing template raises an
        ' ApplicationException naming the full path instead of a file-copy error.
        If Not File.Exists(_sourceFile) Then
            Throw New ApplicationException(_sourceFile + " template file was not found in application directory.")
        End If
        ' Overwrite is True, so an existing file at the destination is replaced and each exporter
        ' starts from a fresh copy of the template.
        File.Copy(_sourceFile, _dbFile, True)
        dbFile = _dbFile
    End Sub

#End Region

#Region "Public Methods"

#Region "Members"

    ''' <summary>
    ''' Inserts one row describing a member section into the table named by name. The name is
    ''' wrapped in brackets, so table names with spaces are accepted.
    ''' </summary>
    Public Sub Member(ByVal name As String, ByVal values As Membervalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbFile)
        Dim sqlInsert As String 'sql INSERT string
        Dim cmd As OleDbCommand 'command
        ' Twenty-five columns and twenty-five placeholders. OLE DB binds "?" markers by position,
        ' not by parameter name, so the Add calls below must follow this column order exactly.
        sqlInsert = "INSERT INTO [" + name + "] ([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy],[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Dim _member As Membervalues
        Dim _sectionname As String
        Try
            Conn.Open()
            _member = values
            cmd = New OleDbCommand(sqlInsert, Conn)
            cmd.CommandType = CommandType.Text
            ' A welded member is stored with SectionName "Welded" rather than its own section
            ' name; the Welded flag is also written separately below.
            If _member.Welded Then
                _sectionname = "Welded"
            Else
                _sectionname = _member.SectionName
            End If

            With cmd.Parameters
                ' ID is always written as 1, whatever the input values hold.
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = _sectionname
                .Add("", OleDbType.LongVarChar).Value = _member.SteelQuality
                .Add("", OleDbType.Double).Value = _member.h
                .Add("", OleDbType.Double).Value = _member.b
                .Add("", OleDbType.Double).Value = _member.tf
                .Add("", OleDbType.Double).Value = _member.tw
                .Add("", OleDbType.Double).Value = _member.d
                .Add("", OleDbType.Double).Value = _member.t
                .Add("", OleDbType.Boolean).Value = _member.Welded
                .Add("", OleDbType.Double).Value = _member.r
                .Add("", OleDbType.Double).Value = _member.r_weld
                .Add("", OleDbType.Double).Value = _member.fy
                .Add("", OleDbType.Double).Value = _member.fu
                .Add("", OleDbType.Double).Value = _member.Area
                .Add("", OleDbType.Double).Value = _member.Iy
                .Add("", OleDbType.Double).Value = _member.Iz
                .Add("", OleDbType.Double).Value = _member.Iradiusy
                .Add("", OleDbType.Double).Value = _member.Iradiusz
                .Add("", OleDbType.Double).Value = _member.Wply
                .Add("", OleDbType.Double).Value = _member.Wplz
                .Add("", OleDbType.Boolean).Value = _member.isI
                .Add("", OleDbType.Boolean).Value = _member.isH
                .Add("", OleDbType.Boolean).Value = _member.isO
                .Add("", OleDbType.Boolean).Value = _member.isO2
            End With
            ' Runs the insert on the connection opened above; any provider error goes to the Catch
            ' block.
            cmd.ExecuteNonQuery()
        Catch _ex As Exception
            ' The exception is passed on to the caller, and the Finally block still runs first.
            Throw _ex
        Finally
            ' Runs on success and on failure, so the database file is not left held by an open
            ' connection.
            Conn.Close()
        End Try
    End Sub

#End Region

#Region "Channels"

    ''' <summary>
    ''' Inserts one leg channel row into the named table. Seventeen columns, bound by position in
    ''' the order listed, with the same welded-name substitution as Member.
    ''' </summary>
    Public Sub LegChannel(ByVal name As String, ByVal values As LegChannelvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbFile)
        Dim sqlInsert As String
        Dim cmd As OleDbCommand
        sqlInsert = "INSERT INTO [" + name + "] ([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Dim _channel As LegChannelvalues
        Dim _sectionname As String
        Try
            Conn.Open()
            _channel = values
            cmd = New OleDbCommand(sqlInsert, Conn)
            cmd.CommandType = CommandType.Text
            ' As in Member, a welded channel is recorded with SectionName "Welded".
            If _channel.Welded Then
                _sectionname = "Welded"
            Else
                _sectionname = _channel.SectionName
            End If
            With cmd.Parameters
                ' ID is fixed at 1; the remaining values follow the column list, where d, b, t and
                ' L come before fy and fu.
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = _sectionname
                .Add("", OleDbType.LongVarChar).Value = _channel.SteelQuality
                .Add("", OleDbType.Double).Value = _channel.d
                .Add("", OleDbType.Double).Value = _channel.b
                .Add("", OleDbType.Double).Value = _channel.t
                .Add("", OleDbType.Double).Value = _channel.L
                .Add("", OleDbType.Double).Value = _channel.fy
                .Add("", OleDbType.Double).Value = _channel.fu
                .Add("", OleDbType.Boolean).Value = _channel.Welded
                .Add("", OleDbType.Double).Value = _channel.Area
                .Add("", OleDbType.Double).Value = _channel.Iy
                .Add("", OleDbType.Double).Value = _channel.Iz
                .Add("", OleDbType.Double).Value = _channel.Wply
                .Add("", OleDbType.Double).Value = _channel.Wplz
                .Add("", OleDbType.Double).Value = _channel.Iradiusy
                .Add("", OleDbType.Double).Value = _channel.Iradiusz
            End With
            ' Executes the single insert; failures propagate to the caller after Finally closes
            ' the connection.
            cmd.ExecuteNonQuery()
        Catch _ex As Exception
            Throw _ex
        Finally
            Conn.Close()
        End Try
    End Sub

#End Region

#Region "Bolts"

    ''' <summary>
    ''' Inserts one bolt row into the named table. There is no section-name substitution here. Type
    ''' and Quality are stored as text, and CustomDims, OversizeHoles and UseAs as Booleans.
    ''' </summary>
    Public Sub Bolt(ByVal name As String, ByVal values As Boltvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbFile)
        Dim sqlInsert As String 'sql INSERT string
        Dim cmd As OleDbCommand 'command
        ' Seventeen columns and seventeen placeholders; the Add order below must match this list
        ' because binding is positional.
        sqlInsert = "INSERT INTO [" + name + "] ([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Dim _bolt As Boltvalues
        Try
            Conn.Open()
            _bolt = values
            cmd = New OleDbCommand(sqlInsert, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                ' ID fixed at 1, then values in column order.
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = _bolt.Type
                .Add("", OleDbType.LongVarChar).Value = _bolt.Quality
                .Add("", OleDbType.Double).Value = _bolt.BoltArea
                .Add("", OleDbType.Double).Value = _bolt.BoltEffectiveArea
                .Add("", OleDbType.Boolean).Value = _bolt.CustomDims
                .Add("", OleDbType.Boolean).Value = _bolt.OversizeHoles
                .Add("", OleDbType.Boolean).Value = _bolt.UseAs
                .Add("", OleDbType.Double).Value = _bolt.d
                .Add("", OleDbType.Double).Value = _bolt.d0
                .Add("", OleDbType.Double).Value = _bolt.dn
                .Add("", OleDbType.Double).Value = _bolt.dw
                .Add("", OleDbType.Double).Value = _bolt.fyb
                .Add("", OleDbType.Double).Value = _bolt.fub
                .Add("", OleDbType.Double).Value = _bolt.th
                .Add("", OleDbType.Double).Value = _bolt.tn
                .Add("", OleDbType.Double).Value = _bolt.tw
            End With
            ' Executes the insert; the connection is closed in Finally whether or not it succeeds.
            cmd.ExecuteNonQuery()
        Catch _ex As Exception
            Throw _ex
        Finally
            Conn.Close()
        End Try
    End Sub

#End Region

#Region "Plates"

    ''' <summary>
    ''' Inserts one plate row into the named table. Columns and Rows are bound as integers and the
    ''' dimensions and edge distances as doubles.
    ''' </summary>
    Public Sub PlateBolts(ByVal name As String, ByVal values As PlateBoltsValues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbFile)
        Dim sqlInsert As String
        Dim cmd As OleDbCommand
        ' SteelQuality is the last column here, unlike the other tables, so its parameter is added
        ' last to keep positions aligned.
        sqlInsert = "INSERT INTO [" + name + "] ([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos],[SteelQuality]) VALUES (?,?,?,?,?,?,?,?,?,?,?)"
        Dim _plate As PlateBoltsValues
        Try
            Conn.Open()
            _plate = values
            cmd = New OleDbCommand(sqlInsert, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                ' ID fixed at 1; the eleven parameters match the eleven placeholders one for one.
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.Double).Value = _plate.height
                .Add("", OleDbType.Double).Value = _plate.width
                .Add("", OleDbType.Double).Value = _plate.thickness
                .Add("", OleDbType.Integer).Value = _plate.Columns
                .Add("", OleDbType.Integer).Value = _plate.Rows
                .Add("", OleDbType.Double).Value = _plate.e1
                .Add("", OleDbType.Double).Value = _plate.e1tonos
                .Add("", OleDbType.Double).Value = _plate.e2
                .Add("", OleDbType.Double).Value = _plate.e2tonos
                .Add("", OleDbType.LongVarChar).Value = _plate.SteelQuality
            End With
            ' Executes the insert and lets any error reach the caller.
            cmd.ExecuteNonQuery()
        Catch _ex As Exception
            Throw _ex
        Finally
            Conn.Close()
        End Try
    End Sub

#End Region

#Region "End Plates"

    ''' <summary>
    ''' Inserts one end plate row into the named table. Bolt counts for the up, beside and below
    ''' groups are integers, and edge distances, strengths and h_over are doubles.
    ''' </summary>
    Public Sub EndPlateBolts(ByVal name As String, ByVal values As EndplateBoltsvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbFile)
        Dim sqlInsert As String 'sql INSERT string
        Dim cmd As OleDbCommand 'command
        ' Twenty-five columns; the four section-shape flags close the list and are bound as
        ' Booleans in the same order.
        sqlInsert = "INSERT INTO [" + name + "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Dim _plate As EndplateBoltsvalues
        Try
            Conn.Open()
            _plate = values
            cmd = New OleDbCommand(sqlInsert, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                ' ID fixed at 1, followed by SteelQuality as text, then the geometry in column
                ' order.
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = _plate.SteelQuality
                .Add("", OleDbType.Double).Value = _plate.height
                .Add("", OleDbType.Double).Value = _plate.width
                .Add("", OleDbType.Double).Value = _plate.thickness
                .Add("", OleDbType.Integer).Value = _plate.RowsUp
                .Add("", OleDbType.Integer).Value = _plate.ColumnsUp
                .Add("", OleDbType.Integer).Value = _plate.RowsBeside
                .Add("", OleDbType.Integer).Value = _plate.ColumnsBeside
                .Add("", OleDbType.Integer).Value = _plate.RowsBelow
                .Add("", OleDbType.Integer).Value = _plate.ColumnsBelow
                .Add("", OleDbType.Double).Value = _plate.e1
                .Add("", OleDbType.Double).Value = _plate.e2up
                .Add("", OleDbType.Double).Value = _plate.e2tonosup
                .Add("", OleDbType.Double).Value = _plate.e2beside
                .Add("", OleDbType.Double).Value = _plate.e2tonosbeside
                .Add("", OleDbType.Double).Value = _plate.e2below
                .Add("", OleDbType.Double).Value = _plate.e2tonosbelow
                .Add("", OleDbType.Double).Value = _plate.fy
                .Add("", OleDbType.Double).Value = _plate.fu
                .Add("", OleDbType.Double).Value = _plate.h_over
                .Add("", OleDbType.Boolean).Value = _plate.isI
                .Add("", OleDbType.Boolean).Value = _plate.isH
                .Add("", OleDbType.Boolean).Value = _plate.isO
                .Add("", OleDbType.Boolean).Value = _plate.isO2
            End With
            ' Executes the insert; Finally closes the connection afterwards.
            cmd.ExecuteNonQuery()
        Catch _ex As Exception
            Throw _ex
        Finally
            Conn.Close()
        End Try
    End Sub

#End Region

#Region "Other"

    ''' <summary>
    ''' Writes the general connection data (project and connection names, flange flag, a,
    ''' bolted-on-beam flag) as one row with ID 1.
    ''' </summary>
    Public Sub Other(ByVal name As String, ByVal values As BeamColumnDoubleCleatConnection)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbFile)
        Dim sqlInsert As String
        Dim cmd As OleDbCommand
        ' Unlike the other methods, the table name is not wrapped in brackets, so name must be a
        ' bare identifier.
        sqlInsert = "INSERT INTO " + name + "([ID],[ProjectName],[ConnectionName],[ConnectionOnFlange],[a],[BoltedConnectionOnBeam]) VALUES (?,?,?,?,?,?)"
        Dim _connection As BeamColumnDoubleCleatConnection
        Try
            Conn.Open()
            _connection = values
            cmd = New OleDbCommand(sqlInsert, Conn)
            cmd.CommandType = CommandType.Text

            With cmd.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = _connection.ProjectName
                .Add("", OleDbType.LongVarChar).Value = _connection.ConnectionName
                .Add("", OleDbType.Boolean).Value = _connection.ConnectionOnFlange
                .Add("", OleDbType.Double).Value = _connection.a
                .Add("", OleDbType.Boolean).Value = _connection.BoltedConnectionOnBeam
            End With

            ' Executes the six-parameter insert; errors reach the caller after the connection is
            ' closed.
            cmd.ExecuteNonQuery()
        Catch _ex As Exception
            Throw _ex
        Finally
            Conn.Close()
        End Try
    End Sub

#End Region

#Region "Outputs"

    ''' <summary>
    ''' Writes load-case results to two tables over one connection: name1 receives each load case's
    ''' ID and Ved, name2 receives that case's strengths, capacities and failure flag.
    ''' values.Outputs is read by the same index as the load case's position in values.LoadCases, so
    ''' both must be in the same order and Outputs at least as long.
    ''' </summary>
    Public Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As BeamColumnDoubleCleatConnection, ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + dbFile)
        ' Both statements are prepared once and reused for every load case, with their parameters
        ' rebuilt on each pass.
        Dim SQL1 As String = "INSERT INTO " + name1 + "([LoadCase],[V]) VALUES (?,?)"
        Dim SQL2 As String = "INSERT INTO " + name2 + "([LoadCase],[ShearStrengthColumn],[ShearColumnCapacity],[BearingStrengthColumn],[BearingColumnCapacity],[ShearStrengthBeam],[ShearBeamCapacity],[BearingStrengthBeam],[BearingBeamCapacity],[MomentStrengthAngle],[MomentAngleCapacity],[ShearStrengthAngle],[ShearAngleCapacity],[DivulsionStrengthBeam],[DivulsionBeamCapacity],[DivulsionStrengthBeamLegChannel],[DivulsionBeamLegChannelCapacity],[DivulsionStrengthColumnLegChannel],[DivulsionColumnLegChannelCapacity],[WeldStrength],[WeldCapacity],[Fails]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Dim cmd1 As OleDbCommand
        Dim cmd2 As OleDbCommand
        Dim i As Integer

        Dim _connection As BeamColumnDoubleCleatConnection
        Try
            Conn.Open()
            _connection = values
            cmd1 = New OleDbCommand(SQL1, Conn)
            cmd2 = New OleDbCommand(SQL2, Conn)
            cmd1.CommandType = CommandType.Text
            cmd2.CommandType = CommandType.Text

            ' i tracks the position within values.LoadCases and selects the matching element of
            ' values.Outputs.
            i = 0

            ' When AllLoadCases is True, every load case is written; otherwise only those whose ID
            ' equals LoadCaseName.
            If AllLoadCases Then
                For Each _lc As LoadCaseV In values.LoadCases
                    ' write inputs
                    With cmd1.Parameters
                        .Add("", OleDbType.LongVarChar).Value = _lc.ID
                        .Add("", OleDbType.Double).Value = _lc.Ved
                        cmd1.ExecuteNonQuery()
                        ' Clearing after execution lets the next pass add two fresh positional
                        ' parameters. Without it the collection would grow to four, then six, and
                        ' no longer match the two placeholders.
                        cmd1.Parameters.Clear()
                    End With

                    ' write outputs
                    With cmd2.Parameters
                        .Add("", OleDbType.LongVarChar).Value = _lc.ID
                        ' Each Outputs element is cast to BeamColumnDoubleCleatOutputs before its
                        ' field is read; an element of another type would make the cast throw.
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearStrengthColumn
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearColumnCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingStrengthColumn
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingColumnCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearStrengthBeam
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearBeamCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingStrengthBeam
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingBeamCapacity
                        ' Only the moment strength is divided by 1000 before storage, for example
                        ' 2500 becomes 2.5; its capacity is written unchanged.
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).MomentStrengthAngle / 1000
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).MomentAngleCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearStrengthAngle
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearAngleCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionStrengthBeam
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionBeamCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionStrengthBeamLegChannel
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionBeamLegChannelCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionStrengthColumnLegChannel
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionColumnLegChannelCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).WeldStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).WeldCapacity
                        ' ComboFails fills the Fails column as the last of the twenty-two
                        ' parameters.
                        .Add("", OleDbType.Boolean).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ComboFails
                        cmd2.ExecuteNonQuery()
                        ' Cleared for the same reason as cmd1, so each load case binds exactly
                        ' twenty-two parameters.
                        cmd2.Parameters.Clear()
                    End With

                    ' Advances in step with the For Each so the next load case reads the next
                    ' Outputs element.
                    i = i + 1
                Next
            Else
                For Each _lc As LoadCaseV In values.LoadCases
                    ' IDs are compared by exact string equality. Every matching load case is
                    ' written, so duplicate IDs give several rows, and no match writes nothing.
                    If _lc.ID = LoadCaseName Then
                        ' write inputs
                        With cmd1.Parameters
                            .Add("", OleDbType.LongVarChar).Value = _lc.ID
                            .Add("", OleDbType.Double).Value = _lc.Ved
                            cmd1.ExecuteNonQuery()
                            cmd1.Parameters.Clear()
                        End With

                        ' write outputs
                        With cmd2.Parameters
                            .Add("", OleDbType.LongVarChar).Value = _lc.ID
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearStrengthColumn
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearColumnCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingStrengthColumn
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingColumnCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearStrengthBeam
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearBeamCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingStrengthBeam
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).BearingBeamCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).MomentStrengthAngle / 1000
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).MomentAngleCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearStrengthAngle
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ShearAngleCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionStrengthBeam
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionBeamCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionStrengthBeamLegChannel
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionBeamLegChannelCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionStrengthColumnLegChannel
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).DivulsionColumnLegChannelCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).WeldStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).WeldCapacity
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(i), BeamColumnDoubleCleatOutputs).ComboFails
                            cmd2.ExecuteNonQuery()
                            cmd2.Parameters.Clear()
                        End With
                    End If
                    ' Incremented for every load case, matched or not, so the index stays aligned.
                    ' If LoadCaseName matches the third load case, i is 2 when it is reached and
                    ' Outputs(2) is written.
                    i = i + 1
                Next
            End If
        Catch _ex As Exception
            Throw _ex
        Finally
            ' Closes the single connection used for all rows, after both loops and on any failure.
            Conn.Close()
        End Try
    End Sub

#End Region

#End Region

End Class

#End Region
