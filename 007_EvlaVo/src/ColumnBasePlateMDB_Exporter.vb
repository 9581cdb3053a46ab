' Writes one column base plate connection into a Microsoft Access database built from a template.
' The constructor copies the template .mdb to a target path. Each public method then opens its own
' Jet OLEDB connection to that copy, runs a parameterised INSERT into a table whose name the
' caller passes, and closes the connection in Finally. The section, bolt, plate and general-data
' methods each write a single row with ID 1. Outputs writes a pair of rows per selected load case
' into two tables. The shared Conn field is replaced on every call, so the methods must run one
' after another, not at the same time.
Imports System.Data.OleDb
Imports UILibrary

''' <summary>
''' Between calls it holds only the path of the copied database, so after construction the export
''' methods are independent and can be called in any order.
''' </summary>
Public Class ColumnBasePlateMDB_Exporter


#Region " Private members "

    '   Our OleDbConnection
    Private Conn As OleDbConnection

    '   Member variables
    Public workDir As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates"
    ''' <summary>
    ''' Name of the template inside workDir. The default copy uses the same name with a leading
    ''' underscore.
    ''' </summary>
    Private tmplFilename As String = "ColumnBasePlate.mdb"

    Private connection As ColumnBasePlateConnection
    ''' <summary>
    ''' Full path of the copied database. Every insert method connects to this file, never to the
    ''' template itself.
    ''' </summary>
    Private dbFile As String


    ''' <summary>
    ''' Prepares the writable database: it picks the template folder, works out the target path,
    ''' checks that the template exists and copies it over any existing target. Example: with no
    ''' OutputDir and workDir W, W\ColumnBasePlate.mdb is copied to W\_ColumnBasePlate.mdb and
    ''' FileName is ignored.
    ''' </summary>
    Sub New(ByVal _connection As ColumnBasePlateConnection, Optional ByVal OutputDir As String = "", Optional ByVal FileName As String = "", Optional ByVal mdb_dir As String = "")
        ' An empty mdb_dir keeps the startup-relative default. The override has to happen before
        ' srcDb is built below, or the template would be looked up in the default folder.
        If mdb_dir <> "" Then workDir = mdb_dir
        connection = _connection

        Dim srcDb As String, targetDb As String
        srcDb = workDir & "\" & tmplFilename
        ' Without OutputDir the copy is placed next to the template, so each default export
        ' replaces the previous default export.
        If OutputDir = "" Then
            targetDb = workDir & "\_" & tmplFilename
        Else
            ' With OutputDir, FileName is used exactly as given, including its extension; nothing
            ' here adds .mdb.
            targetDb = OutputDir & "\" & FileName
        End If

        ' Checked before the copy so that a missing template raises an ApplicationException naming
        ' the full path, instead of the file-not-found error File.Copy would throw.
        If Not System.IO.File.Exists(srcDb) Then Throw New System.ApplicationException(srcDb & " template file was not found in application directory.")


        ' Overwrite is True, so an existing target, including any rows from an earlier export, is
        ' replaced by the empty template. File.Copy throws if the target is locked by another
        ' process or is read-only.
        System.IO.File.Copy(srcDb, targetDb, True)

        ' Assigned only after a successful copy, so any constructed instance points at a file that
        ' was actually created.
        dbFile = targetDb
    End Sub


#End Region

    ''' <summary>
    ''' Inserts one section row into table name. For a welded section the stored SectionName is the
    ''' literal text Welded rather than the given name, and the Welded flag is stored as well.
    ''' </summary>
    Public Sub Member(ByVal name As String, ByVal values As Membervalues)
        ' The table name is concatenated into the SQL inside brackets, while every value goes
        ' through a ? placeholder. OleDb binds these placeholders strictly by position, so the
        ' column list here and the Add calls below must stay in the same order.
        Dim SQLSTRING As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy],[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        ' A fresh connection to the copied file on every call. Opening it requires the Jet 4.0
        ' OLEDB provider to be available to the process.
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Try
            Conn.Open()

            With values
                Dim command As OleDbCommand = New OleDbCommand(SQLSTRING, Conn)

                command.CommandType = CommandType.Text

                Dim tmpSectionName As String
                ' Example: with Welded True and SectionName IPE 300 the row stores Welded; with
                ' Welded False it stores IPE 300 unchanged.
                If values.Welded Then
                    tmpSectionName = "Welded"
                Else
                    tmpSectionName = values.SectionName
                End If
                ' One Add per column, in column-list order; the Value set on each return is what
                ' gets bound.
                With command.Parameters
                    ' ID is always 1, so each call adds another row carrying the same ID.
                    .Add("", OleDbType.Integer).Value = 1
                    ' The names are empty because OleDb ignores them for ? placeholders; only the
                    ' order and the OleDbType matter.
                    .Add("", OleDbType.LongVarChar).Value = tmpSectionName
                    .Add("", OleDbType.LongVarChar).Value = values.SteelQuality
                    .Add("", OleDbType.Double).Value = values.h
                    .Add("", OleDbType.Double).Value = values.b
                    .Add("", OleDbType.Double).Value = values.tf
                    .Add("", OleDbType.Double).Value = values.tw
                    .Add("", OleDbType.Double).Value = values.d
                    .Add("", OleDbType.Double).Value = values.t
                    ' Boolean parameters are written to the Jet Yes/No fields.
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
                    ' The four shape flags are passed through as they are; nothing here checks
                    ' that exactly one of them is True.
                    .Add("", OleDbType.Boolean).Value = values.isI
                    .Add("", OleDbType.Boolean).Value = values.isH
                    .Add("", OleDbType.Boolean).Value = values.isO
                    .Add("", OleDbType.Boolean).Value = values.isO2
                End With

                ' Runs the insert. A type mismatch or a column missing from the template table
                ' surfaces here as an OleDbException.
                command.ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Passes the error on to the caller; the Finally block still closes the connection
            ' first.
            Throw ex
        Finally
            ' Runs on both success and failure, so this object does not keep the .mdb open after
            ' the call.
            Conn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Writes one row in the same way as Member, with ID 1 and the same rule that a welded section
    ''' is stored under the name Welded, but with a channel column set that includes L.
    ''' </summary>
    Public Sub LegChannel(ByVal name As String, ByVal values As LegChannelvalues)


        ' The column order here differs from Member's (d, b, t, L, then fy, fu, then Welded). The
        ' Add calls below follow this list, not Member's.
        Dim SQLSTRING As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Try
            Conn.Open()

            With values
                Dim command As OleDbCommand = New OleDbCommand(SQLSTRING, Conn)

                command.CommandType = CommandType.Text

                Dim tmpSectionName As String
                If values.Welded Then
                    tmpSectionName = "Welded"
                Else
                    tmpSectionName = values.SectionName
                End If
                With command.Parameters
                    .Add("", OleDbType.Integer).Value = 1
                    .Add("", OleDbType.LongVarChar).Value = tmpSectionName
                    .Add("", OleDbType.LongVarChar).Value = values.SteelQuality
                    .Add("", OleDbType.Double).Value = values.d
                    .Add("", OleDbType.Double).Value = values.b
                    .Add("", OleDbType.Double).Value = values.t
                    .Add("", OleDbType.Double).Value = values.L
                    .Add("", OleDbType.Double).Value = values.fy
                    .Add("", OleDbType.Double).Value = values.fu
                    .Add("", OleDbType.Boolean).Value = values.Welded
                    .Add("", OleDbType.Double).Value = values.Area
                    .Add("", OleDbType.Double).Value = values.Iy
                    .Add("", OleDbType.Double).Value = values.Iz
                    .Add("", OleDbType.Double).Value = values.Wply
                    .Add("", OleDbType.Double).Value = values.Wplz
                    .Add("", OleDbType.Double).Value = values.Iradiusy
                    .Add("", OleDbType.Double).Value = values.Iradiusz
                End With

                command.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one bolt row with ID 1. Unlike the section methods, Type is stored as given with no
    ''' welded substitution. CustomDims, OversizeHoles and UseAs go in as Yes/No values.
    ''' </summary>
    Public Sub Bolt(ByVal name As String, ByVal values As Boltvalues)


        ' Placeholders match the columns one to one. A new column needs its ? and its Add call at
        ' the same position.
        Dim SQLSTRING As String = "INSERT INTO [" & name & "] ([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Try
            Conn.Open()

            With values
                Dim command As OleDbCommand = New OleDbCommand(SQLSTRING, Conn)

                command.CommandType = CommandType.Text

                With command.Parameters
                    .Add("", OleDbType.Integer).Value = 1
                    .Add("", OleDbType.LongVarChar).Value = values.Type
                    .Add("", OleDbType.LongVarChar).Value = values.Quality
                    .Add("", OleDbType.Double).Value = values.BoltArea
                    .Add("", OleDbType.Double).Value = values.BoltEffectiveArea
                    .Add("", OleDbType.Boolean).Value = values.CustomDims
                    .Add("", OleDbType.Boolean).Value = values.OversizeHoles
                    .Add("", OleDbType.Boolean).Value = values.UseAs
                    .Add("", OleDbType.Double).Value = values.d
                    .Add("", OleDbType.Double).Value = values.d0
                    .Add("", OleDbType.Double).Value = values.dn
                    .Add("", OleDbType.Double).Value = values.dw
                    .Add("", OleDbType.Double).Value = values.fyb
                    .Add("", OleDbType.Double).Value = values.fub
                    .Add("", OleDbType.Double).Value = values.th
                    .Add("", OleDbType.Double).Value = values.tn
                    .Add("", OleDbType.Double).Value = values.tw
                End With

                command.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes one plate row with ID 1: plate size, bolt grid counts, the e1, e1tonos, e2 and
    ''' e2tonos distances, and the steel quality.
    ''' </summary>
    Public Sub PlateBolts(ByVal name As String, ByVal values As PlateBoltsValues)

        Dim SQLSTRING As String = "INSERT INTO [" & name & "] ([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos],[SteelQuality]) VALUES (?,?,?,?,?,?,?,?,?,?,?)"
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Try
            Conn.Open()

            With values
                Dim command As OleDbCommand = New OleDbCommand(SQLSTRING, Conn)

                command.CommandType = CommandType.Text

                With command.Parameters
                    .Add("", OleDbType.Integer).Value = 1
                    .Add("", OleDbType.Double).Value = values.height
                    .Add("", OleDbType.Double).Value = values.width
                    .Add("", OleDbType.Double).Value = values.thickness
                    ' Columns and Rows are bound as OleDbType.Integer, a 32-bit whole number,
                    ' unlike the Double dimensions around them.
                    .Add("", OleDbType.Integer).Value = values.Columns
                    .Add("", OleDbType.Integer).Value = values.Rows
                    .Add("", OleDbType.Double).Value = values.e1
                    .Add("", OleDbType.Double).Value = values.e1tonos
                    .Add("", OleDbType.Double).Value = values.e2
                    .Add("", OleDbType.Double).Value = values.e2tonos
                    ' SteelQuality comes last here, while the other methods place it right after
                    ' ID or SectionName.
                    .Add("", OleDbType.LongVarChar).Value = values.SteelQuality
                End With

                command.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Writes one end plate row with ID 1. Bolt counts are split into up, beside and below groups,
    ''' followed by the four shape flags.
    ''' </summary>
    Public Sub EndPlateBolts(ByVal name As String, ByVal values As EndplateBoltsvalues)


        ' Compared with BasePlateBolts, this list has no e1tonos after e1 and no b_over after
        ' h_over. Code copied between the two methods has to respect those gaps.
        Dim SQLSTRING As String = "INSERT INTO [" & name & "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Try
            Conn.Open()

            With values
                Dim command As OleDbCommand = New OleDbCommand(SQLSTRING, Conn)

                command.CommandType = CommandType.Text

                With command.Parameters
                    .Add("", OleDbType.Integer).Value = 1
                    .Add("", OleDbType.LongVarChar).Value = values.SteelQuality
                    .Add("", OleDbType.Double).Value = values.height
                    .Add("", OleDbType.Double).Value = values.width
                    .Add("", OleDbType.Double).Value = values.thickness
                    ' Six Integer counts, in the same rows-then-columns, up-beside-below order as
                    ' the column list.
                    .Add("", OleDbType.Integer).Value = values.RowsUp
                    .Add("", OleDbType.Integer).Value = values.ColumnsUp
                    .Add("", OleDbType.Integer).Value = values.RowsBeside
                    .Add("", OleDbType.Integer).Value = values.ColumnsBeside
                    .Add("", OleDbType.Integer).Value = values.RowsBelow
                    .Add("", OleDbType.Integer).Value = values.ColumnsBelow
                    .Add("", OleDbType.Double).Value = values.e1
                    .Add("", OleDbType.Double).Value = values.e2up
                    .Add("", OleDbType.Double).Value = values.e2tonosup
                    .Add("", OleDbType.Double).Value = values.e2beside
                    .Add("", OleDbType.Double).Value = values.e2tonosbeside
                    .Add("", OleDbType.Double).Value = values.e2below
                    .Add("", OleDbType.Double).Value = values.e2tonosbelow
                    .Add("", OleDbType.Double).Value = values.fy
                    .Add("", OleDbType.Double).Value = values.fu
                    .Add("", OleDbType.Double).Value = values.h_over
                    ' The shape flags close the list in the same isI, isH, isO, isO2 order that
                    ' Member uses.
                    .Add("", OleDbType.Boolean).Value = values.isI
                    .Add("", OleDbType.Boolean).Value = values.isH
                    .Add("", OleDbType.Boolean).Value = values.isO
                    .Add("", OleDbType.Boolean).Value = values.isO2
                End With

                command.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Like EndPlateBolts, but it also writes e1tonos directly after e1 and b_over directly after
    ''' h_over, each at the matching position.
    ''' </summary>
    Public Sub BasePlateBolts(ByVal name As String, ByVal values As BaseplateBoltsvalues)

        Dim SQLSTRING As String = "INSERT INTO [" & name & "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e1tonos],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[b_over],[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Try
            Conn.Open()

            With values
                Dim command As OleDbCommand = New OleDbCommand(SQLSTRING, Conn)

                command.CommandType = CommandType.Text

                With command.Parameters
                    .Add("", OleDbType.Integer).Value = 1
                    .Add("", OleDbType.LongVarChar).Value = values.SteelQuality
                    .Add("", OleDbType.Double).Value = values.height
                    .Add("", OleDbType.Double).Value = values.width
                    .Add("", OleDbType.Double).Value = values.thickness
                    .Add("", OleDbType.Integer).Value = values.RowsUp
                    .Add("", OleDbType.Integer).Value = values.ColumnsUp
                    .Add("", OleDbType.Integer).Value = values.RowsBeside
                    .Add("", OleDbType.Integer).Value = values.ColumnsBeside
                    .Add("", OleDbType.Integer).Value = values.RowsBelow
                    .Add("", OleDbType.Integer).Value = values.ColumnsBelow
                    .Add("", OleDbType.Double).Value = values.e1
                    ' The e1tonos value sits at this position only in this method's list, one
                    ' place later than e2up in EndPlateBolts.
                    .Add("", OleDbType.Double).Value = values.e1tonos
                    .Add("", OleDbType.Double).Value = values.e2up
                    .Add("", OleDbType.Double).Value = values.e2tonosup
                    .Add("", OleDbType.Double).Value = values.e2beside
                    .Add("", OleDbType.Double).Value = values.e2tonosbeside
                    .Add("", OleDbType.Double).Value = values.e2below
                    .Add("", OleDbType.Double).Value = values.e2tonosbelow
                    .Add("", OleDbType.Double).Value = values.fy
                    .Add("", OleDbType.Double).Value = values.fu
                    .Add("", OleDbType.Double).Value = values.h_over
                    ' b_over follows h_over here, which shifts the four shape flags one position
                    ' later than in EndPlateBolts.
                    .Add("", OleDbType.Double).Value = values.b_over
                    .Add("", OleDbType.Boolean).Value = values.isI
                    .Add("", OleDbType.Boolean).Value = values.isH
                    .Add("", OleDbType.Boolean).Value = values.isO
                    .Add("", OleDbType.Boolean).Value = values.isO2
                End With

                command.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the general connection row with ID 1. ProjectName and ConnectionName come from the
    ''' connection object itself; every other value comes from its Data member.
    ''' </summary>
    Public Sub Other(ByVal name As String, ByVal values As ColumnBasePlateConnection)


        ' Here the table name is inserted without brackets, so name must be an identifier that Jet
        ' accepts unquoted, such as one with no spaces.
        Dim SQLSTRING As String = "INSERT INTO " & name & "([ID],[ProjectName],[ConnectionName],[degreesxy],[degreesxz],[af],[bf],[hf],[ar],[br],[UseOfStiffeners_yy],[LateralUnbraced],[hst],[tst],[dbarx],[dbary],[barcover],[StiffenersSteelQuality],[ReinSteelQuality],[ConcreteQuality],[GroutQuality],[tg],[Lc],[ast_plate],[ast_flange],[LinearAnchorage],[HookedAnchorage],[NutAnchorage],[CircPlateAnchorage],[SquarePlateAnchorage],[CircPlateSteelQuality],[SquarePlateSteelQuality],[DNutAnchorage],[DCircPlateAnchorage],[tCircPlateAnchorage],[aSquarePlateAnchorage],[tSquarePlateAnchorage],[HighBondSteel],[aw],[afl],[UseOfStiffeners_zz]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        Try
            Conn.Open()

            With values
                Dim command As OleDbCommand = New OleDbCommand(SQLSTRING, Conn)

                command.CommandType = CommandType.Text
                With command.Parameters
                    .Add("", OleDbType.Integer).Value = 1
                    ' Project and connection names are top-level properties; from the next line
                    ' on, all values are read through values.Data.
                    .Add("", OleDbType.LongVarChar).Value = values.ProjectName
                    .Add("", OleDbType.LongVarChar).Value = values.ConnectionName
                    ' Angles and dimensions are passed through without any unit conversion in this
                    ' method.
                    .Add("", OleDbType.Double).Value = values.Data.degreesxy
                    .Add("", OleDbType.Double).Value = values.Data.degreesxz
                    .Add("", OleDbType.Double).Value = values.Data.af
                    .Add("", OleDbType.Double).Value = values.Data.bf
                    .Add("", OleDbType.Double).Value = values.Data.hf
                    .Add("", OleDbType.Double).Value = values.Data.ar
                    .Add("", OleDbType.Double).Value = values.Data.br
                    .Add("", OleDbType.Boolean).Value = values.Data.UseOfStiffeners_yy
                    .Add("", OleDbType.Boolean).Value = values.Data.LateralUnbraced
                    .Add("", OleDbType.Double).Value = values.Data.hst
                    .Add("", OleDbType.Double).Value = values.Data.tst
                    .Add("", OleDbType.Double).Value = values.Data.dbarx
                    .Add("", OleDbType.Double).Value = values.Data.dbary
                    .Add("", OleDbType.Double).Value = values.Data.barcover
                    ' Material qualities are stored as text, exactly as held in Data.
                    .Add("", OleDbType.LongVarChar).Value = values.Data.StiffenersSteelQuality
                    .Add("", OleDbType.LongVarChar).Value = values.Data.ReinSteelQuality
                    .Add("", OleDbType.LongVarChar).Value = values.Data.ConcreteQuality
                    .Add("", OleDbType.LongVarChar).Value = values.Data.GroutQuality
                    .Add("", OleDbType.Double).Value = values.Data.tg
                    .Add("", OleDbType.Double).Value = values.Data.Lc
                    .Add("", OleDbType.Double).Value = values.Data.ast_plate
                    .Add("", OleDbType.Double).Value = values.Data.ast_flange
                    .Add("", OleDbType.Boolean).Value = values.Data.LinearAnchorage
                    .Add("", OleDbType.Boolean).Value = values.Data.HookedAnchorage
                    .Add("", OleDbType.Boolean).Value = values.Data.NutAnchorage
                    .Add("", OleDbType.Boolean).Value = values.Data.CircPlateAnchorage
                    .Add("", OleDbType.Boolean).Value = values.Data.SquarePlateAnchorage
                    .Add("", OleDbType.LongVarChar).Value = values.Data.CircPlateSteelQuality
                    .Add("", OleDbType.LongVarChar).Value = values.Data.SquarePlateSteelQuality
                    .Add("", OleDbType.Double).Value = values.Data.DNutAnchorage
                    .Add("", OleDbType.Double).Value = values.Data.DCircPlateAnchorage
                    .Add("", OleDbType.Double).Value = values.Data.tCircPlateAnchorage
                    .Add("", OleDbType.Double).Value = values.Data.aSquarePlateAnchorage
                    .Add("", OleDbType.Double).Value = values.Data.tSquarePlateAnchorage
                    .Add("", OleDbType.Boolean).Value = values.Data.HighBondSteel
                    .Add("", OleDbType.Double).Value = values.Data.aw
                    .Add("", OleDbType.Double).Value = values.Data.afl
                    .Add("", OleDbType.Double).Value = values.Data.UseOfStiffeners_zz
                End With

                command.ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes load-case results: for each chosen case, a force row goes into name1 and a results
    ''' row into name2. values.LoadCases and values.Outputs are read as parallel lists, with the
    ''' c-th case paired with the c-th output. Both must therefore be in the same order, and Outputs
    ''' must have at least as many items as LoadCases. With AllLoadCases every case is written;
    ''' otherwise only cases whose ID equals LoadCaseName are written.
    ''' </summary>
    Public Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As ColumnBasePlateConnection, ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)

        ' Force row: the load case ID followed by N, Vy, Vz, My and Mz, filled from Ned, Vedy,
        ' Vedz, Medy and Medz in that order.
        Dim SQLSTRING1 As String = "INSERT INTO " & name1 & "([LoadCase],[N],[Vy],[Vz],[My],[Mz]) VALUES " & _
        "(?,?,?,?,?,?)"
        ' The long column list is split across lines in the middle of names. For example,
        ' ConcreteInCompressionStressRes and istance join into one column name, so edits must keep
        ' each piece inside the same concatenation.
        Dim SQLSTRING2 As String = "INSERT INTO " & name2 & "([LoadCase],[MomentyStrength],[MomentyCapacity],[MomentzStrength],[MomentzCapacity],[" & _
            "WebWeldStrength],[WebWeldCapacity],[FlangeWeldStrength],[FlangeWeldCapacity],[Lbt],[FailAnchorageLength],[ConcreteInCompressionStressRes" & _
            "istance],[ConcreteInCompressionStressCapacity],[ConeCapacity],[ConeStrength],[SplittingCapacity],[SplittingStrength],[PryoutCapacity],[P" & _
            "ryoutStrength],[EdgeStrengthVyy],[EdgeCapacityVyy],[EdgeStrengthVzz],[EdgeCapacityVzz],[CircPlateAnchorageStrength],[CircPlateAnchorage" & _
            "Capacity],[SquarePlateAnchorageStrength],[SquarePlateAnchorageCapacity],[FailBoltInteraction],[BearingStrength],[BearingCapacity],[Bol" & _
            "tTensionStrength],[BoltTensionCapacity],[StiffeneryyMomentStrength],[StiffeneryyMomentCapacity],[StiffenerzzMomentStrength],[Stiffener" & _
            "zzMomentCapacity],[Welds_Strength],[WeldsBetweenPlateAndStiffenersy_Capacity],[WeldsBetweenPlateAndStiffenersz_Capacity],[WeldsBetween" & _
            "PlateAndColumn_Capacity],[WeldsBetweenStiffeneryyAndColumnCapacity],[WeldsBetweenStiffenerzzAndColumnCapacity],[Rotation_yy],[Rotation" & _
            "_zz],[BearingStrength_yy],[Bearing_yyCapacity],[Fails],[NeglectBendingAroundY],[NeglectBendingAroundZ]) VALUES " & _
            "(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        ' Unlike the single-row methods, one connection here serves both commands and every row.
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)


        Try
            Conn.Open()


            With values
                ' Both commands share the open connection, and each one is reused for every row by
                ' clearing its parameters after it runs.
                Dim command1 As OleDbCommand = New OleDbCommand(SQLSTRING1, Conn)
                Dim command2 As OleDbCommand = New OleDbCommand(SQLSTRING2, Conn)
                command1.CommandType = CommandType.Text
                command2.CommandType = CommandType.Text
                ' c is the position in LoadCases and the index into Outputs; it starts at 0 for
                ' the first load case.
                Dim c As Integer = 0
                If AllLoadCases Then
                    ' For Each casts every item of LoadCases to LoadCase_biaxial, so an item of
                    ' another type throws here.
                    For Each LC As LoadCase_biaxial In values.LoadCases
                        With command1.Parameters
                            ' LC.ID is written as text into the LoadCase column of both tables,
                            ' which links each force row to its results row.
                            .Add("", OleDbType.LongVarChar).Value = LC.ID
                            .Add("", OleDbType.Double).Value = LC.Ned
                            .Add("", OleDbType.Double).Value = LC.Vedy
                            .Add("", OleDbType.Double).Value = LC.Vedz
                            .Add("", OleDbType.Double).Value = LC.Medy
                            .Add("", OleDbType.Double).Value = LC.Medz
                        End With
                        command1.ExecuteNonQuery()
                        ' Clearing is required because Add appends. Without it, the second row
                        ' would carry twice as many parameters as there are placeholders.
                        command1.Parameters.Clear()
                        With command2.Parameters
                            .Add("", OleDbType.LongVarChar).Value = LC.ID
                            ' Outputs(c) is cast to ColumnBasePlateOutputs on every read. An item
                            ' of another type throws InvalidCastException here, after this case's
                            ' force row has already been inserted.
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentyStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentyCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentzStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentzCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WebWeldStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WebWeldCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FlangeWeldStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FlangeWeldCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Lbt
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FailAnchorageLength
                            ' Stored as the resistance multiplied by 1000, while the capacity on
                            ' the next line is stored unscaled. Example: a resistance of 0.015 is
                            ' written as 15.
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConcreteInCompressionStressResistance * 1000
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConcreteInCompressionStressCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConeCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConeStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SplittingCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SplittingStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).PryoutCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).PryoutStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeStrengthVyy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeCapacityVyy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeStrengthVzz
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeCapacityVzz
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).CircPlateAnchorageStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).CircPlateAnchorageCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SquarePlateAnchorageStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SquarePlateAnchorageCapacity
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FailBoltInteraction
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BearingStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BearingCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BoltTensionStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BoltTensionCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffeneryyMomentStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffeneryyMomentCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffenerzzMomentStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffenerzzMomentCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Welds_Strength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenPlateAndStiffenersy_Capacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenPlateAndStiffenersz_Capacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenPlateAndColumn_Capacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenStiffeneryyAndColumnCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenStiffenerzzAndColumnCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Rotation_yy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Rotation_zz
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BearingStrength_yy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Bearing_yyCapacity
                            ' The Fails column receives ComboFails; the column name and the
                            ' property name differ.
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ComboFails
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).NeglectBendingAroundY
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).NeglectBendingAroundZ
                        End With
                        ' Runs directly after the force row, so each case's two rows are inserted
                        ' as a pair.
                        command2.ExecuteNonQuery()
                        command2.Parameters.Clear()
                        ' Advances once per load case so the next iteration reads the next output.
                        c += 1
                    Next
                    ' Leaves before the selective loop below; the Finally block still closes the
                    ' connection.
                    Exit Sub
                End If
                ' Walks every load case so that c counts positions even for skipped cases.
                ' Example: with cases A, B and C and LoadCaseName B, A is skipped and c moves to
                ' 1, then B is written with Outputs(1).
                For Each LC As LoadCase_biaxial In values.LoadCases
                    ' Plain string equality, which is case-sensitive under the default Option
                    ' Compare Binary. A name that matches nothing writes no rows, and several
                    ' cases with the same ID each get their own pair of rows.
                    If LC.ID = LoadCaseName Then
                        With command1.Parameters
                            .Add("", OleDbType.LongVarChar).Value = LC.ID
                            .Add("", OleDbType.Double).Value = LC.Ned
                            .Add("", OleDbType.Double).Value = LC.Vedy
                            .Add("", OleDbType.Double).Value = LC.Vedz
                            .Add("", OleDbType.Double).Value = LC.Medy
                            .Add("", OleDbType.Double).Value = LC.Medz
                        End With
                        command1.ExecuteNonQuery()
                        command1.Parameters.Clear()
                        With command2.Parameters
                            ' This field list is identical to the one in the AllLoadCases branch,
                            ' so any column change must be made in both places.
                            .Add("", OleDbType.LongVarChar).Value = LC.ID
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentyStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentyCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentzStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).MomentzCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WebWeldStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WebWeldCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FlangeWeldStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FlangeWeldCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Lbt
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FailAnchorageLength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConcreteInCompressionStressResistance * 1000
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConcreteInCompressionStressCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConeCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ConeStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SplittingCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SplittingStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).PryoutCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).PryoutStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeStrengthVyy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeCapacityVyy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeStrengthVzz
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).EdgeCapacityVzz
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).CircPlateAnchorageStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).CircPlateAnchorageCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SquarePlateAnchorageStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).SquarePlateAnchorageCapacity
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).FailBoltInteraction
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BearingStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BearingCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BoltTensionStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BoltTensionCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffeneryyMomentStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffeneryyMomentCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffenerzzMomentStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).StiffenerzzMomentCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Welds_Strength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenPlateAndStiffenersy_Capacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenPlateAndStiffenersz_Capacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenPlateAndColumn_Capacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenStiffeneryyAndColumnCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).WeldsBetweenStiffenerzzAndColumnCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Rotation_yy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Rotation_zz
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).BearingStrength_yy
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).Bearing_yyCapacity
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).ComboFails
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).NeglectBendingAroundY
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(c), ColumnBasePlateOutputs).NeglectBendingAroundZ
                        End With
                        command2.ExecuteNonQuery()
                        command2.Parameters.Clear()
                    End If
                    ' Placed outside the If, so it advances for matched and unmatched cases alike.
                    c += 1
                Next

            End With


        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the single connection after all rows or after the first failure. Rows
            ' inserted before a failure stay in the file, because no transaction wraps them.
            Conn.Close()
        End Try
    End Sub

End Class
