' Copies a template Access database to an output file when constructed, then writes exported
' calculation data into tables of that copy. Each export method opens its own Jet OLE DB
' connection to the copied file and builds a positional INSERT statement for a table the caller
' names. It binds one parameter per `?` in column order, runs the statement and closes the
' connection in a Finally block. The constructor must run first, because it sets `dbFile`, the
' path that every method connects to. `Conn` is a single shared field that each method replaces
' with a new connection, so export calls on one instance must not overlap. `Outputs` differs from
' the rest: it writes one row per load case into two tables, pairing each load case with a result
' object by position.
Imports EvlaVo.Output
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports UILibrary

''' <summary>
''' Exports calculation results to a mdb file, using microsoft access software.
''' </summary>
''' <remarks></remarks>
Public Class FlangeWebPlatesBeamsMDB_Exporter

    ''' <summary>
    ''' Field initializers run before the constructor body, so this default is built first and then
    ''' replaced if `mdb_dir` is given. The last path segment is cut off the startup folder and
    ''' `\mdb_templates` is appended. For example, `X:\Tool\bin` becomes `X:\Tool\mdb_templates`.
    ''' </summary>
    Public workDir As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) + "\mdb_templates"
    ''' <summary>
    ''' This connection is shared by all export methods. Each method assigns a fresh connection here
    ''' and closes it before returning, so at most one connection is open per instance at any time.
    ''' </summary>
    Private Conn As OleDbConnection
    ''' <summary>
    ''' Names the template to copy. With a leading underscore, it also forms the default output file
    ''' name.
    ''' </summary>
    Private tmplFilename As String = "FlangeWebPlatesBeamsContinue.mdb"
    Private connection As FlangeWebPlatesBeamsConnection
    ''' <summary>
    ''' Holds the full path of the copied database. It is assigned only after the copy succeeds, and
    ''' every export method uses it as the Jet data source.
    ''' </summary>
    Private dbFile As String

    ''' <summary>
    ''' Prepares the output database. It resolves the template folder, picks the output path, checks
    ''' that the template exists, and copies it over any existing output file.
    ''' </summary>
    Sub New(ByVal _connection As FlangeWebPlatesBeamsConnection, _
            Optional ByVal OutputDir As String = "", _
            Optional ByVal FileName As String = "", _
            Optional ByVal mdb_dir As String = "")

        ' An explicit folder overrides both where the template is looked for and where the default
        ' output file is written.
        If mdb_dir <> "" Then workDir = mdb_dir

        connection = _connection

        Dim val3j_tmplt_dbFile = workDir + "\" + tmplFilename
        Dim outputFile As String
        ' `FileName` is used only when `OutputDir` is given. With an empty `OutputDir`, the output
        ' goes next to the template, for example
        ' `mdb_templates\_FlangeWebPlatesBeamsContinue.mdb`.
        If OutputDir = "" Then
            outputFile = workDir + "\" + "_" + tmplFilename
        Else
            outputFile = OutputDir + "\" + FileName
        End If

        ' Checking first gives a message that names the missing template path, rather than a
        ' generic copy failure.
        If Not IO.File.Exists(val3j_tmplt_dbFile) Then
            Throw New ApplicationException(val3j_tmplt_dbFile + " template file was not found in application directory.")
        End If
        ' Overwrite is enabled, so each new exporter starts from a fresh template copy and drops
        ' rows written by an earlier run to the same file.
        IO.File.Copy(val3j_tmplt_dbFile, outputFile, True)
        dbFile = outputFile
    End Sub

    ''' <summary>
    ''' Inserts one row of section geometry and material data into the table `name`. It opens a
    ''' connection, binds 25 positional parameters and executes once. OLE DB ignores the empty
    ''' parameter names here and matches parameters to the `?` markers purely by order, so the Add
    ''' calls must stay in the same order as the column list.
    ''' </summary>
    Sub Member(ByVal name As String, ByVal values As UILibrary.Membervalues)
        ' create a connection to the database
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        ' Any `]` is stripped from the table name, so the name cannot end the bracket quoting
        ' early. For example, `A]B` becomes `[AB]`.
        Dim sql = "INSERT INTO [" + name.Replace("]", "") + "] ([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy],[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            ' open the connection
            Conn.Open()
            Dim dbCommand As OleDbCommand
            Dim values1 = values
            dbCommand = New OleDbCommand(sql, Conn)

            ' set the command type to text, table direct, or stored procedure
            dbCommand.CommandType = CommandType.Text

            Dim SectionName As String
            ' For welded sections, the fixed text `Welded` is stored instead of the section's own
            ' name. `Welded` is still written separately as a Yes/No column.
            If values1.Welded Then
                SectionName = "Welded"
            Else
                SectionName = values1.SectionName
            End If

            ' Add the values in the textboxes in the table
            With dbCommand.Parameters
                ' `ID` is always written as the constant 1, whatever data is exported.
                .Add("", OleDbType.Integer).Value = 1
                ' Text values are bound as LongVarChar. Doubles and Booleans map to Access number
                ' and Yes/No columns.
                .Add("", OleDbType.LongVarChar).Value = SectionName
                .Add("", OleDbType.LongVarChar).Value = values1.SteelQuality
                .Add("", OleDbType.Double).Value = values1.h
                .Add("", OleDbType.Double).Value = values1.b
                .Add("", OleDbType.Double).Value = values1.tf
                .Add("", OleDbType.Double).Value = values1.tw
                .Add("", OleDbType.Double).Value = values1.d
                .Add("", OleDbType.Double).Value = values1.t
                .Add("", OleDbType.Boolean).Value = values1.Welded
                .Add("", OleDbType.Double).Value = values1.r
                .Add("", OleDbType.Double).Value = values1.r_weld
                .Add("", OleDbType.Double).Value = values1.fy
                .Add("", OleDbType.Double).Value = values1.fu
                .Add("", OleDbType.Double).Value = values1.Area
                .Add("", OleDbType.Double).Value = values1.Iy
                .Add("", OleDbType.Double).Value = values1.Iz
                .Add("", OleDbType.Double).Value = values1.Iradiusy
                .Add("", OleDbType.Double).Value = values1.Iradiusz
                .Add("", OleDbType.Double).Value = values1.Wply
                .Add("", OleDbType.Double).Value = values1.Wplz
                ' The four shape flags go last, matching the final four columns `[IsI]`, `[IsH]`,
                ' `[IsO]` and `[IsO2]` in the statement.
                .Add("", OleDbType.Boolean).Value = values1.isI
                .Add("", OleDbType.Boolean).Value = values1.isH
                .Add("", OleDbType.Boolean).Value = values1.isO
                .Add("", OleDbType.Boolean).Value = values1.isO2
            End With

            ' Show the query message from the database 
            dbCommand.ExecuteNonQuery()

        Catch Ex As Exception
            ' Show any error message
            Throw (Ex)
        Finally
            ' Close the database connection
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one row of leg or channel data into the table `name`, using the same open, bind,
    ''' execute and close pattern as `Member` with 17 positional values. The column order differs
    ''' from `Member` (`d` precedes `b`, and `L` and the material strengths come before `Welded`),
    ''' so the Add sequence follows this statement, not the one in `Member`.
    ''' </summary>
    Sub LegChannel(ByVal name As String, ByVal values As UILibrary.LegChannelvalues)
        ' create a connection to the database
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql = "INSERT INTO [" + name.Replace("]", "") + "] ([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            ' open the connection
            Conn.Open()
            Dim dbCommand As OleDbCommand
            Dim values1 = values
            dbCommand = New OleDbCommand(sql, Conn)

            ' set the command type to text, table direct, or stored procedure
            dbCommand.CommandType = CommandType.Text

            Dim SectionName As String
            ' As in `Member`, a welded part stores `Welded` as its section name.
            If values1.Welded Then
                SectionName = "Welded"
            Else
                SectionName = values1.SectionName
            End If

            ' Add the values in the textboxes in the table
            With dbCommand.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = SectionName
                .Add("", OleDbType.LongVarChar).Value = values1.SteelQuality
                .Add("", OleDbType.Double).Value = values1.d
                .Add("", OleDbType.Double).Value = values1.b
                .Add("", OleDbType.Double).Value = values1.t
                .Add("", OleDbType.Double).Value = values1.L
                .Add("", OleDbType.Double).Value = values1.fy
                .Add("", OleDbType.Double).Value = values1.fu
                .Add("", OleDbType.Boolean).Value = values1.Welded
                .Add("", OleDbType.Double).Value = values1.Area
                .Add("", OleDbType.Double).Value = values1.Iy
                .Add("", OleDbType.Double).Value = values1.Iz
                .Add("", OleDbType.Double).Value = values1.Wply
                .Add("", OleDbType.Double).Value = values1.Wplz
                .Add("", OleDbType.Double).Value = values1.Iradiusy
                .Add("", OleDbType.Double).Value = values1.Iradiusz
            End With

            ' Show the query message from the database 
            dbCommand.ExecuteNonQuery()

        Catch Ex As Exception
            ' Show any error message
            Throw (Ex)
        Finally
            ' Close the database connection
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one row of bolt properties into the table `name`. Unlike the section exports, there
    ''' is no section-name substitution: `Type` and `Quality` are written as given.
    ''' </summary>
    Sub Bolt(ByVal name As String, ByVal values As UILibrary.Boltvalues)
        ' create a connection to the database
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql = "INSERT INTO [" + name.Replace("]", "") + "] ([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            ' open the connection
            Conn.Open()
            Dim dbCommand As OleDbCommand
            Dim values1 = values
            dbCommand = New OleDbCommand(sql, Conn)

            ' set the command type to text, table direct, or stored procedure
            dbCommand.CommandType = CommandType.Text

            ' Add the values in the textboxes in the table
            With dbCommand.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = values1.Type
                .Add("", OleDbType.LongVarChar).Value = values1.Quality
                .Add("", OleDbType.Double).Value = values1.BoltArea
                .Add("", OleDbType.Double).Value = values1.BoltEffectiveArea
                ' Three Yes/No columns sit between the areas and the diameters. Their positions in
                ' the column list must stay aligned with these three Boolean parameters.
                .Add("", OleDbType.Boolean).Value = values1.CustomDims
                .Add("", OleDbType.Boolean).Value = values1.OversizeHoles
                .Add("", OleDbType.Boolean).Value = values1.UseAs
                .Add("", OleDbType.Double).Value = values1.d
                .Add("", OleDbType.Double).Value = values1.d0
                .Add("", OleDbType.Double).Value = values1.dn
                .Add("", OleDbType.Double).Value = values1.dw
                .Add("", OleDbType.Double).Value = values1.fyb
                .Add("", OleDbType.Double).Value = values1.fub
                .Add("", OleDbType.Double).Value = values1.th
                .Add("", OleDbType.Double).Value = values1.tn
                .Add("", OleDbType.Double).Value = values1.tw
            End With

            ' Show the query message from the database 
            dbCommand.ExecuteNonQuery()

        Catch Ex As Exception
            ' Show any error message
            Throw (Ex)
        Finally
            ' Close the database connection
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one row describing a bolted plate into the table `name`, with 11 positional values.
    ''' The bolt counts are bound as integers and the dimensions and edge distances as doubles.
    ''' </summary>
    Sub PlateBolts(ByVal name As String, ByVal values As UILibrary.PlateBoltsValues)
        ' create a connection to the database
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql = "INSERT INTO [" + name.Replace("]", "") + "] ([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos],[SteelQuality]) VALUES (?,?,?,?,?,?,?,?,?,?,?)"

        Try
            ' open the connection
            Conn.Open()
            Dim dbCommand As OleDbCommand
            Dim values1 = values
            dbCommand = New OleDbCommand(sql, Conn)

            ' set the command type to text, table direct, or stored procedure
            dbCommand.CommandType = CommandType.Text

            ' Add the values in the textboxes in the table
            With dbCommand.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.Double).Value = values1.height
                .Add("", OleDbType.Double).Value = values1.width
                .Add("", OleDbType.Double).Value = values1.thickness
                ' `Columns` and `Rows` are bound as Integer. This matches the count columns in the
                ' statement, which come right after the three plate dimensions.
                .Add("", OleDbType.Integer).Value = values1.Columns
                .Add("", OleDbType.Integer).Value = values1.Rows
                .Add("", OleDbType.Double).Value = values1.e1
                .Add("", OleDbType.Double).Value = values1.e1tonos
                .Add("", OleDbType.Double).Value = values1.e2
                .Add("", OleDbType.Double).Value = values1.e2tonos
                .Add("", OleDbType.LongVarChar).Value = values1.SteelQuality
            End With

            ' Show the query message from the database 
            dbCommand.ExecuteNonQuery()

        Catch Ex As Exception
            ' Show any error message
            Throw (Ex)
        Finally
            ' Close the database connection
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one row describing an end plate with bolt groups above, beside and below into the
    ''' table `name`, with 25 positional values. Rows and columns are counted per zone, and each
    ''' zone has its own edge distances.
    ''' </summary>
    Sub EndPlateBolts(ByVal name As String, ByVal values As UILibrary.EndplateBoltsvalues)
        ' create a connection to the database
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql = "INSERT INTO [" + name.Replace("]", "") + "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            ' open the connection
            Conn.Open()
            Dim dbCommand As OleDbCommand
            Dim values1 = values
            dbCommand = New OleDbCommand(sql, Conn)

            ' set the command type to text, table direct, or stored procedure
            dbCommand.CommandType = CommandType.Text

            ' Add the values in the textboxes in the table
            With dbCommand.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = values1.SteelQuality
                .Add("", OleDbType.Double).Value = values1.height
                .Add("", OleDbType.Double).Value = values1.width
                .Add("", OleDbType.Double).Value = values1.thickness
                ' The six counts are bound in the pairs `RowsUp`/`ColumnsUp`,
                ' `RowsBeside`/`ColumnsBeside` and `RowsBelow`/`ColumnsBelow`, the same order as
                ' the column list.
                .Add("", OleDbType.Integer).Value = values1.RowsUp
                .Add("", OleDbType.Integer).Value = values1.ColumnsUp
                .Add("", OleDbType.Integer).Value = values1.RowsBeside
                .Add("", OleDbType.Integer).Value = values1.ColumnsBeside
                .Add("", OleDbType.Integer).Value = values1.RowsBelow
                .Add("", OleDbType.Integer).Value = values1.ColumnsBelow
                .Add("", OleDbType.Double).Value = values1.e1
                .Add("", OleDbType.Double).Value = values1.e2up
                .Add("", OleDbType.Double).Value = values1.e2tonosup
                .Add("", OleDbType.Double).Value = values1.e2beside
                .Add("", OleDbType.Double).Value = values1.e2tonosbeside
                .Add("", OleDbType.Double).Value = values1.e2below
                .Add("", OleDbType.Double).Value = values1.e2tonosbelow
                .Add("", OleDbType.Double).Value = values1.fy
                .Add("", OleDbType.Double).Value = values1.fu
                .Add("", OleDbType.Double).Value = values1.h_over
                .Add("", OleDbType.Boolean).Value = values1.isI
                .Add("", OleDbType.Boolean).Value = values1.isH
                .Add("", OleDbType.Boolean).Value = values1.isO
                .Add("", OleDbType.Boolean).Value = values1.isO2
            End With

            ' Show the query message from the database 
            dbCommand.ExecuteNonQuery()

        Catch Ex As Exception
            ' Show any error message
            Throw (Ex)
        Finally
            ' Close the database connection
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one row of general connection data into the table `name`. The project and connection
    ''' names come from the object passed in, and the weld and plate values come from its `Data`
    ''' member.
    ''' </summary>
    Sub Other(ByVal name As String, ByVal values As FlangeWebPlatesBeamsConnection)

        ' create a connection to the database
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        ' Here the table name is neither bracketed nor stripped of `]`. It is placed directly
        ' before the opening parenthesis, so it must be a plain identifier without spaces or SQL
        ' syntax.
        Dim sql = "INSERT INTO " + name + "([ID],[ProjectName],[ConnectionName],[LeftWelds],[aw],[afl],[aplate_web],[bplate_web],[tplate_web],[aplate_flange],[bplate_flange],[tplate_flange],[gap]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try
            ' open the connection
            Conn.Open()
            Dim dbCommand As OleDbCommand
            Dim values1 = values
            dbCommand = New OleDbCommand(sql, Conn)

            ' set the command type to text, table direct, or stored procedure
            dbCommand.CommandType = CommandType.Text

            ' Add the values in the textboxes in the table
            With dbCommand.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = values1.ProjectName
                .Add("", OleDbType.LongVarChar).Value = values1.ConnectionName
                ' `LeftWelds` is the only Boolean. Every value after it is bound as text, whatever
                ' its type on `Data`.
                .Add("", OleDbType.Boolean).Value = values1.Data.LeftWelds
                .Add("", OleDbType.LongVarChar).Value = values1.Data.aw
                .Add("", OleDbType.LongVarChar).Value = values1.Data.afl
                .Add("", OleDbType.LongVarChar).Value = values1.Data.aplate_web
                .Add("", OleDbType.LongVarChar).Value = values1.Data.bplate_web
                .Add("", OleDbType.LongVarChar).Value = values1.Data.tplate_web
                .Add("", OleDbType.LongVarChar).Value = values1.Data.aplate_flange
                .Add("", OleDbType.LongVarChar).Value = values1.Data.bplate_flange
                .Add("", OleDbType.LongVarChar).Value = values1.Data.tplate_flange
                .Add("", OleDbType.LongVarChar).Value = values1.Data.gap
            End With

            ' Show the query message from the database 
            dbCommand.ExecuteNonQuery()

        Catch Ex As Exception
            ' Show any error message
            Throw (Ex)
        Finally
            ' Close the database connection
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes load cases and their check results into two tables. `name1` receives one row per case
    ''' with N, V and M, and `name2` receives the matching design strengths, capacities and a fail
    ''' flag. Results are paired with load cases by position, so `values.Outputs` must have an entry
    ''' at every index reached while walking `values.LoadCases`. When `AllLoadCases` is False, only
    ''' cases whose `ID` equals `LoadCaseName` are written.
    ''' </summary>
    Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As FlangeWebPlatesBeamsConnection, ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)

        ' create a connection to the database
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        ' Both statements concatenate the table name directly, so `name1` and `name2` must be
        ' plain table identifiers.
        Dim sql1 = "INSERT INTO " + name1 + "([LoadCase],[N],[V],[M]) VALUES (?,?,?,?)"
        Dim sql2 = "INSERT INTO " + name2 + "([LoadCase],[MomentDesignStrength],[MomentDesignCapacity],[ShearDesignStrength],[ShearDesignCapacity],[FlangeBoltsShearStrength],[FlangeBoltsShearCapacity],[FlangeBearingStrength],[FlangeBearingCapacity],[FlangePlateAxialStrength],[FlangePlateAxialCapacity],[WebPlateAxialStrength],[WebPlateAxialCapacity],[WebBoltsShearStrength],[WebBoltsShearCapacity],[WebBearingStrength],[WebBearingCapacity],[FlangeWeldStrength],[FlangeWeldCapacity],[WebWeldStrength],[WebWeldCapacity],[Fails]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"


        Try
            ' open the connection
            Conn.Open()
            Dim values2 = values
            Dim dbCommand1 As OleDbCommand
            Dim dbCommand2 As OleDbCommand
            ' Both commands share the one open connection and are reused for every load case. Only
            ' their parameter collections change between executions.
            dbCommand1 = New OleDbCommand(sql1, Conn)
            dbCommand2 = New OleDbCommand(sql2, Conn)

            ' set the command type to text, table direct, or stored procedure
            dbCommand1.CommandType = CommandType.Text
            dbCommand2.CommandType = CommandType.Text

            ' `i` is the position of the current load case in `values.LoadCases`. It indexes the
            ' matching entry in `values.Outputs`.
            Dim i As Integer = 0
            If AllLoadCases Then

                ' With `AllLoadCases` set, every load case produces exactly one row in each table,
                ' in collection order.
                For Each LoadCase In values.LoadCases
                    ' Each entry is cast to the moment, shear and normal-force load case type. An
                    ' entry of another type raises an invalid cast, and the Finally block still
                    ' closes the connection.
                    Dim LoadCase1 As UILibrary.LoadCaseMNV = CType(LoadCase, UILibrary.LoadCaseMNV)

                    ' Add the values in the textboxes in the table
                    With dbCommand1.Parameters
                        .Add("", OleDbType.LongVarChar).Value = LoadCase1.ID
                        .Add("", OleDbType.Double).Value = LoadCase1.Ned
                        .Add("", OleDbType.Double).Value = LoadCase1.Ved
                        .Add("", OleDbType.Double).Value = LoadCase1.Med
                    End With

                    ' Show the query message from the database 
                    dbCommand1.ExecuteNonQuery()
                    ' Clearing is required because the command is reused. Without it, the next
                    ' load case would append four more parameters to the four already bound, and
                    ' the count would no longer match the four `?` markers.
                    dbCommand1.Parameters.Clear()

                    ' Add the values in the textboxes in the table
                    With dbCommand2.Parameters
                        .Add("", OleDbType.LongVarChar).Value = LoadCase1.ID
                        ' Moment strength is the only value divided by 1000 before storing. For
                        ' example, 250000 is stored as 250. The matching capacity is stored
                        ' unscaled.
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).MomentDesignStrength / 1000
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).MomentDesignCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).ShearDesignStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).ShearDesignCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBoltsShearStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBoltsShearCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBearingStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBearingCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangePlateAxialStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangePlateAxialCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebPlateAxialStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebPlateAxialCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBoltsShearStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBoltsShearCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBearingStrength
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBearingCapacity
                        ' Weld strengths are multiplied by 100 before storing. For example, 0.85
                        ' is stored as 85. The weld capacities next to them are stored unscaled.
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeWeldStrength * 100
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeWeldCapacity
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebWeldStrength * 100
                        .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebWeldCapacity
                        ' `ComboFails` fills the Yes/No column `[Fails]`, the last of the 22
                        ' positional values.
                        .Add("", OleDbType.Boolean).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).ComboFails
                    End With

                    ' Show the query message from the database 
                    dbCommand2.ExecuteNonQuery()
                    ' Cleared for the same reason as the first command, so the next load case
                    ' starts with exactly 22 parameters.
                    dbCommand2.Parameters.Clear()

                    ' The index advances once per load case, keeping `Outputs(i)` aligned with the
                    ' next case.
                    i += 1
                Next

            Else
                ' Only cases whose `ID` equals `LoadCaseName` are written. If none match, both
                ' tables stay unchanged and no error is raised. If several cases share that `ID`,
                ' each one produces its own pair of rows.
                For Each LoadCase In values.LoadCases
                    Dim LoadCase1 As UILibrary.LoadCaseMNV = CType(LoadCase, UILibrary.LoadCaseMNV)
                    ' Strings are compared with `=`. Under VB's default binary comparison this is
                    ' case-sensitive, so `lc1` does not match `LC1`.
                    If LoadCase1.ID = LoadCaseName Then

                        ' Add the values in the textboxes in the table
                        With dbCommand1.Parameters
                            .Add("", OleDbType.LongVarChar).Value = LoadCase1.ID
                            .Add("", OleDbType.Double).Value = LoadCase1.Ned
                            .Add("", OleDbType.Double).Value = LoadCase1.Ved
                            .Add("", OleDbType.Double).Value = LoadCase1.Med
                        End With

                        ' Show the query message from the database 
                        dbCommand1.ExecuteNonQuery()
                        dbCommand1.Parameters.Clear()

                        ' Add the values in the textboxes in the table
                        With dbCommand2.Parameters
                            .Add("", OleDbType.LongVarChar).Value = LoadCase1.ID
                            ' The same scaling applies as in the all-cases branch: moment strength
                            ' is divided by 1000 and the weld strengths are multiplied by 100.
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).MomentDesignStrength / 1000
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).MomentDesignCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).ShearDesignStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).ShearDesignCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBoltsShearStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBoltsShearCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBearingStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeBearingCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangePlateAxialStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangePlateAxialCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebPlateAxialStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebPlateAxialCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBoltsShearStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBoltsShearCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBearingStrength
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebBearingCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeWeldStrength * 100
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).FlangeWeldCapacity
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebWeldStrength * 100
                            .Add("", OleDbType.Double).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).WebWeldCapacity
                            .Add("", OleDbType.Boolean).Value = CType(values.Outputs(i), FlangeWebPlatesBeamsOutputs).ComboFails
                        End With

                        ' Show the query message from the database 
                        dbCommand2.ExecuteNonQuery()
                        dbCommand2.Parameters.Clear()

                    End If

                    ' The index advances for every load case, including skipped ones, so the
                    ' matched case still reads its own result. For example, if the third case
                    ' matches, `i` is 2 and `Outputs(2)` is written.
                    i += 1
                Next
            End If

        Catch Ex As Exception
            ' Show any error message
            Throw (Ex)
        Finally
            ' Close the database connection
            Conn.Close()
        End Try
    End Sub

End Class
