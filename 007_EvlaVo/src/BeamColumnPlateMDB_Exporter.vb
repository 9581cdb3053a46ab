' Copies an empty Access database template to an output location and fills its tables, one
' parameterised INSERT per call, with the section, bolt, plate, project and load-case result data
' of a beam-column plate connection. The constructor must run first: it resolves the template
' folder, copies the template and records the copy's path in dbFile, which every insert method
' then opens through the Jet OLE DB provider. Each insert method opens its own connection, binds
' values by position to "?" placeholders, executes and closes the connection in a Finally block.
' Outputs differs from the others by writing one row per load case into two tables over a single
' open connection.
Imports UILibrary

Public Class BeamColumnPlateMDB_Exporter

    ''' <summary>
    ''' Default template folder: the parent of the startup directory plus "\mdb_templates". For a
    ''' startup path "X\bin", the last separator is cut off, giving "X\mdb_templates". The startup
    ''' path must contain a separator, because LastIndexOf otherwise returns -1 and Substring
    ''' throws. The constructor replaces this value when mdb_dir is given.
    ''' </summary>
    Public workDir As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates"
    ''' <summary>
    ''' Reassigned with a fresh connection at the start of every insert method and closed in each
    ''' method's Finally block, so no connection stays open between calls.
    ''' </summary>
    Dim Conn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Template name, used both as the source file and, prefixed with "_", as the default output
    ''' file name.
    ''' </summary>
    Private tmplFilename As String = "BeamColumnPlate.mdb"
    Private connection As BeamColumnPlateConnection
    ''' <summary>
    ''' Full path of the copied database. The constructor sets it after a successful copy, and every
    ''' insert method uses it as the connection's data source.
    ''' </summary>
    Private dbFile As String


    ''' <summary>
    ''' OutputDir and FileName are used together: when OutputDir is empty, FileName is ignored and
    ''' the copy goes next to the template. A non-empty mdb_dir changes only where the template is
    ''' read from and where that default copy is written.
    ''' </summary>
    Public Sub New(ByVal _connection As BeamColumnPlateConnection, Optional ByVal OutputDir As String = "", Optional ByVal FileName As String = "", Optional ByVal mdb_dir As String = "")
        ' Copy Template mdb with Output to the required new Directory.

        If mdb_dir <> "" Then
            workDir = mdb_dir
        End If

        Me.connection = _connection

        ' The template is always read from workDir, so with mdb_dir = "D" it is read from
        ' "D\BeamColumnPlate.mdb".
        Dim inputfile As String = workDir & "\" & tmplFilename
        Dim outputfile As String
        If OutputDir = "" Then
            ' Default target is the template name prefixed with an underscore, for example
            ' "X\mdb_templates\_BeamColumnPlate.mdb", which keeps the template itself untouched.
            outputfile = workDir & "\_" & tmplFilename
        Else
            ' The caller supplies the full file name, including any extension, because nothing is
            ' appended here.
            outputfile = OutputDir & "\" & FileName
        End If

        ' A missing template stops construction with an ApplicationException before anything is
        ' copied. dbFile then stays unset and no insert method can be used.
        If IO.File.Exists(inputfile) = False Then
            Throw New ApplicationException(inputfile & " template file was not found in application directory.")
        Else
            ' Copy Empty template mdb to new directory
            IO.File.Copy(inputfile, outputfile, True)
        End If

        ' Save mdb file string for further processing
        dbFile = outputfile

    End Sub

    ''' <summary>
    ''' Writes one row describing a member section into the table given by name. The column list and
    ''' the order of the Add calls below must stay in step, because OLE DB matches "?" placeholders
    ''' by position, not by name.
    ''' </summary>
    Public Sub Member(ByVal name As String, ByVal values As Membervalues)
        ' Inserts values into table

        ' Specify the connection string using the appropriate provider
        ' for the version of Access you are using.
        ' Create the connection.
        Conn = New System.Data.OleDb.OleDbConnection _
        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Create an INSERT INTO SQL string to add a row
        ' to the table.

        Dim strInsert As String = "INSERT INTO [" & name & "] " & _
                  "([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy],[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) " & _
                  "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        ' Any failure while opening, building or executing is rethrown to the caller, and the
        ' Finally block still closes the connection.
        Try


            ' Open the connection
            Conn.Open()

            ' create the command object to 
            ' insert the new row
            With values

                ' The command is bound to the connection opened just above, so it must be created
                ' after Conn has been replaced for this call.
                Dim cmdInsert As New System.Data.OleDb.OleDbCommand _
                        (strInsert, Conn)
                cmdInsert.CommandType = CommandType.Text

                Dim SectName As String
                ' A welded section is stored under the fixed name "Welded" instead of its own
                ' SectionName. The Welded flag itself is still written to its own column further
                ' down.
                If .Welded Then SectName = "Welded" Else SectName = .SectionName

                With cmdInsert.Parameters

                    ' Parameter names are left empty because OLE DB uses positional "?" markers.
                    ' ID is always written as 1, so repeated calls put rows with the same ID in
                    ' the table.
                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = SectName
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.SteelQuality

                    .Add("", OleDb.OleDbType.Double).Value = values.h
                    .Add("", OleDb.OleDbType.Double).Value = values.b
                    .Add("", OleDb.OleDbType.Double).Value = values.tf
                    .Add("", OleDb.OleDbType.Double).Value = values.tw
                    .Add("", OleDb.OleDbType.Double).Value = values.d
                    .Add("", OleDb.OleDbType.Double).Value = values.t
                    ' The tenth placeholder matches [Welded] in the column list, which sits
                    ' between [t] and [r].
                    .Add("", OleDb.OleDbType.Boolean).Value = values.Welded
                    .Add("", OleDb.OleDbType.Double).Value = values.r
                    .Add("", OleDb.OleDbType.Double).Value = values.r_weld

                    .Add("", OleDb.OleDbType.Double).Value = values.fy
                    .Add("", OleDb.OleDbType.Double).Value = values.fu

                    .Add("", OleDb.OleDbType.Double).Value = values.Area
                    .Add("", OleDb.OleDbType.Double).Value = values.Iy
                    .Add("", OleDb.OleDbType.Double).Value = values.Iz
                    .Add("", OleDb.OleDbType.Double).Value = values.Iradiusy
                    .Add("", OleDb.OleDbType.Double).Value = values.Iradiusz
                    .Add("", OleDb.OleDbType.Double).Value = values.Wply
                    .Add("", OleDb.OleDbType.Double).Value = values.Wplz

                    ' These four flags fill the last four columns [IsI], [IsH], [IsO] and [IsO2],
                    ' in that order.
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isI
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isH
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isO
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isO2

                End With

                ' Runs the single INSERT. A row is written only if all 25 parameters were added,
                ' because the statement has exactly 25 placeholders.
                cmdInsert.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            ' Closing in Finally releases the database file whether the insert succeeded or threw.
            Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes one leg/channel section row into the table given by name, using the same open, bind,
    ''' execute and close pattern as Member with a 17-column list.
    ''' </summary>
    Public Sub LegChannel(ByVal name As String, ByVal values As LegChannelvalues)
        ' Inserts values into table

        ' Specify the connection string using the appropriate provider
        ' for the version of Access you are using.
        ' Create the connection.
        Conn = New System.Data.OleDb.OleDbConnection _
        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Create an INSERT INTO SQL string to add a row
        ' to the table.

        Dim strInsert As String = "INSERT INTO [" & name & "] " & _
                  "([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) " & _
                  "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try


            ' Open the connection
            Conn.Open()

            ' create the command object to 
            ' insert the new row
            With values

                Dim cmdInsert As New System.Data.OleDb.OleDbCommand _
                        (strInsert, Conn)
                cmdInsert.CommandType = CommandType.Text

                Dim SectName As String
                ' As in Member, a welded section is stored under the name "Welded" rather than its
                ' SectionName.
                If .Welded Then SectName = "Welded" Else SectName = .SectionName

                With cmdInsert.Parameters

                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = SectName
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.SteelQuality

                    ' Geometry follows the column order [d], [b], [t], [L]. Reordering these lines
                    ' would store each value in a neighbouring column without any error.
                    .Add("", OleDb.OleDbType.Double).Value = values.d
                    .Add("", OleDb.OleDbType.Double).Value = values.b
                    .Add("", OleDb.OleDbType.Double).Value = values.t
                    .Add("", OleDb.OleDbType.Double).Value = values.L

                    .Add("", OleDb.OleDbType.Double).Value = values.fy
                    .Add("", OleDb.OleDbType.Double).Value = values.fu

                    ' Here [Welded] comes after the strengths, unlike its position in Member, so
                    ' each method's Add order follows its own column list.
                    .Add("", OleDb.OleDbType.Boolean).Value = values.Welded
                    .Add("", OleDb.OleDbType.Double).Value = values.Area
                    .Add("", OleDb.OleDbType.Double).Value = values.Iy
                    .Add("", OleDb.OleDbType.Double).Value = values.Iz
                    .Add("", OleDb.OleDbType.Double).Value = values.Wply
                    .Add("", OleDb.OleDbType.Double).Value = values.Wplz
                    .Add("", OleDb.OleDbType.Double).Value = values.Iradiusy
                    .Add("", OleDb.OleDbType.Double).Value = values.Iradiusz

                End With

                cmdInsert.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes one bolt-definition row into the table given by name: two text fields, two areas,
    ''' three flags, then dimensions and strengths, all bound by position to 17 placeholders.
    ''' </summary>
    Public Sub Bolt(ByVal name As String, ByVal values As Boltvalues)
        ' Inserts values into table

        ' Specify the connection string using the appropriate provider
        ' for the version of Access you are using.
        ' Create the connection.
        Conn = New System.Data.OleDb.OleDbConnection _
        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Create an INSERT INTO SQL string to add a row
        ' to the table.

        Dim strInsert As String = "INSERT INTO [" & name & "] " & _
                  "([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) " & _
                  "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try


            ' Open the connection
            Conn.Open()

            ' create the command object to 
            ' insert the new row
            With values

                Dim cmdInsert As New System.Data.OleDb.OleDbCommand _
                        (strInsert, Conn)
                cmdInsert.CommandType = CommandType.Text

                With cmdInsert.Parameters

                    ' ID is fixed at 1, as in the other single-row inserts.
                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.Type
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.Quality

                    .Add("", OleDb.OleDbType.Double).Value = values.BoltArea
                    .Add("", OleDb.OleDbType.Double).Value = values.BoltEffectiveArea

                    ' The three Boolean flags map in order to [CustomDims], [OversizeHoles] and
                    ' [UseAs].
                    .Add("", OleDb.OleDbType.Boolean).Value = values.CustomDims
                    .Add("", OleDb.OleDbType.Boolean).Value = values.OversizeHoles
                    .Add("", OleDb.OleDbType.Boolean).Value = values.UseAs

                    .Add("", OleDb.OleDbType.Double).Value = values.d
                    .Add("", OleDb.OleDbType.Double).Value = values.d0
                    .Add("", OleDb.OleDbType.Double).Value = values.dn
                    .Add("", OleDb.OleDbType.Double).Value = values.dw

                    .Add("", OleDb.OleDbType.Double).Value = values.fyb
                    .Add("", OleDb.OleDbType.Double).Value = values.fub

                    ' The final three doubles fill [th], [tn] and [tw], the last columns in the
                    ' list.
                    .Add("", OleDb.OleDbType.Double).Value = values.th
                    .Add("", OleDb.OleDbType.Double).Value = values.tn
                    .Add("", OleDb.OleDbType.Double).Value = values.tw

                End With

                cmdInsert.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes one plate row with its bolt layout into the table given by name. SteelQuality is the
    ''' last column here, so its text parameter is added last.
    ''' </summary>
    Public Sub PlateBolts(ByVal name As String, ByVal values As PlateBoltsValues)
        ' Inserts values into table

        ' Specify the connection string using the appropriate provider
        ' for the version of Access you are using.
        ' Create the connection.
        Conn = New System.Data.OleDb.OleDbConnection _
        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Create an INSERT INTO SQL string to add a row
        ' to the table.

        Dim strInsert As String = "INSERT INTO [" & name & "] " & _
                  "([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos],[SteelQuality]) " & _
                  "VALUES (?,?,?,?,?,?,?,?,?,?,?)"

        Try

            ' Open the connection
            Conn.Open()

            ' create the command object to 
            ' insert the new row
            With values

                Dim cmdInsert As New System.Data.OleDb.OleDbCommand _
                        (strInsert, Conn)
                cmdInsert.CommandType = CommandType.Text

                With cmdInsert.Parameters

                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.Double).Value = values.height
                    .Add("", OleDb.OleDbType.Double).Value = values.width
                    .Add("", OleDb.OleDbType.Double).Value = values.thickness
                    ' The column and row counts are bound as Integer, unlike the Double plate
                    ' dimensions around them.
                    .Add("", OleDb.OleDbType.Integer).Value = values.Columns
                    .Add("", OleDb.OleDbType.Integer).Value = values.Rows
                    .Add("", OleDb.OleDbType.Double).Value = values.e1
                    .Add("", OleDb.OleDbType.Double).Value = values.e1tonos
                    .Add("", OleDb.OleDbType.Double).Value = values.e2
                    .Add("", OleDb.OleDbType.Double).Value = values.e2tonos
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.SteelQuality

                End With

                ' Executes with the 11 parameters added above, one for each placeholder.
                cmdInsert.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes one end-plate row into the table given by name. The plate is described by three bolt
    ''' groups, up, beside and below, each with its own rows, columns and edge distances, followed
    ''' by strengths and section-shape flags, 25 values in all.
    ''' </summary>
    Public Sub EndPlateBolts(ByVal name As String, ByVal values As EndplateBoltsvalues)
        ' Inserts values into table

        ' Specify the connection string using the appropriate provider
        ' for the version of Access you are using.
        ' Create the connection.
        Conn = New System.Data.OleDb.OleDbConnection _
        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Create an INSERT INTO SQL string to add a row
        ' to the table.

        Dim strInsert As String = "INSERT INTO [" & name & "] " & _
                  "([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e2up],[e2tonosup]," & _
                    "[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[isI],[isH],[isO],[isO2]) " & _
                  "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try


            ' Open the connection
            Conn.Open()

            ' create the command object to 
            ' insert the new row
            With values

                Dim cmdInsert As New System.Data.OleDb.OleDbCommand _
                        (strInsert, Conn)
                cmdInsert.CommandType = CommandType.Text

                With cmdInsert.Parameters

                    .Add("", OleDb.OleDbType.Integer).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.SteelQuality
                    .Add("", OleDb.OleDbType.Double).Value = values.height
                    .Add("", OleDb.OleDbType.Double).Value = values.width
                    .Add("", OleDb.OleDbType.Double).Value = values.thickness

                    ' Bolt counts for the three groups are bound as Integer, in the order rows
                    ' then columns for up, beside and below, matching the column list.
                    .Add("", OleDb.OleDbType.Integer).Value = values.RowsUp
                    .Add("", OleDb.OleDbType.Integer).Value = values.ColumnsUp
                    .Add("", OleDb.OleDbType.Integer).Value = values.RowsBeside
                    .Add("", OleDb.OleDbType.Integer).Value = values.ColumnsBeside
                    .Add("", OleDb.OleDbType.Integer).Value = values.RowsBelow
                    .Add("", OleDb.OleDbType.Integer).Value = values.ColumnsBelow

                    ' The edge distances follow one e1 value for the whole plate and then an
                    ' e2/e2tonos pair for each group.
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
                    ' The shape flags close the column list in the same order, isI, isH, isO and
                    ' isO2, used by Member.
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isI
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isH
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isO
                    .Add("", OleDb.OleDbType.Boolean).Value = values.isO2
                End With

                cmdInsert.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes one row of project-level data taken from the whole connection object: project and
    ''' connection names, a flag read from the column's isO, and the value a from its Data.
    ''' </summary>
    Public Sub Other(ByVal name As String, ByVal values As BeamColumnPlateConnection)
        ' Inserts values into table

        ' Specify the connection string using the appropriate provider
        ' for the version of Access you are using.
        ' Create the connection.
        Conn = New System.Data.OleDb.OleDbConnection _
        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Create an INSERT INTO SQL string to add a row
        ' to the table.

        Dim strInsert As String = "INSERT INTO [" & name & "] " & _
                  "([ID],[ProjectName],[ConnectionName],[TUBOColumn],[a]) " & _
                  "VALUES (?,?,?,?,?)"

        Try


            ' Open the connection
            Conn.Open()

            ' create the command object to 
            ' insert the new row
            With values

                Dim cmdInsert As New System.Data.OleDb.OleDbCommand _
                        (strInsert, Conn)
                cmdInsert.CommandType = CommandType.Text

                With cmdInsert.Parameters

                    ' The constant 1 is bound with a text type here, unlike the Integer ID used by
                    ' the other insert methods.
                    .Add("", OleDb.OleDbType.LongVarChar).Value = 1
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.ProjectName
                    .Add("", OleDb.OleDbType.LongVarChar).Value = values.ConnectionName

                    ' values.Data and its Column must be set, because both are dereferenced while
                    ' the parameters are built.
                    .Add("", OleDb.OleDbType.Boolean).Value = values.Data.Column.isO
                    .Add("", OleDb.OleDbType.Double).Value = values.Data.a
                End With

                cmdInsert.ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes load-case results into two tables: name1 receives one row per load case with its
    ''' shear V, and name2 receives the matching row of check values. When AllLoadCases is False,
    ''' only load cases whose ID equals LoadCaseName are written. Results are taken from
    ''' values.Outputs by position, so Outputs must be in the same order as LoadCases and at least
    ''' as long.
    ''' </summary>
    Public Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As BeamColumnPlateConnection, ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)
        ' Inserts values into table

        ' Specify the connection string using the appropriate provider
        ' for the version of Access you are using.
        ' Create the connection.
        Conn = New System.Data.OleDb.OleDbConnection _
        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' Create an INSERT INTO SQL string to add a row
        ' to the table.

        Dim strInsert As String = "INSERT INTO " & name1 & " " & _
                  "([LoadCase],[V]) " & _
                  "VALUES (?,?)"


        ' The second statement has 16 placeholders, the load-case ID plus 15 result values, so
        ' each written load case needs exactly 16 Add calls below.
        Dim strInsertW As String = "INSERT INTO " & name2 & " " & _
                  "([LoadCase],[BoltsShearStrength],[BoltsShearCapacity],[BearingStrength],[BearingCapacity],[WeldShearStrength],[WeldShearCapacity],[WeldDirectStrength],[WeldDirectCapacity],[DivulsionPlateStrength],[DivulsionPlateCapacity],[DivulsionBeamStrength],[DivulsionBeamCapacity],[TuboColumnBendingStrength],[TuboColumnBendingCapacity],[Fails]) " & _
                  "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

        Try

            ' Open the connection
            Conn.Open()
            With values
                ' create the command object to 
                ' insert the new row

                Dim cmdInsert As New System.Data.OleDb.OleDbCommand(strInsert, Conn)

                ' Both commands share the one open connection and are reused for every load case,
                ' which is why their parameter lists are cleared after each execution.
                Dim cmdInsertW As New System.Data.OleDb.OleDbCommand(strInsertW, Conn)

                cmdInsert.CommandType = CommandType.Text
                cmdInsertW.CommandType = CommandType.Text

                ' Position counter linking the current load case to its entry in values.Outputs.
                ' For the third load case, i = 2 and Outputs.Item(2) is read.
                Dim i As Integer = 0
                If AllLoadCases = True Then
                    ' Every load case produces one row in each table, in the order LoadCases
                    ' enumerates them.
                    For Each lc As LoadCaseV In values.LoadCases
                        With cmdInsert.Parameters

                            .Add("", OleDb.OleDbType.LongVarChar).Value = lc.ID
                            .Add("", OleDb.OleDbType.Double).Value = lc.Ved

                            cmdInsert.ExecuteNonQuery()
                            ' Clearing the parameters lets the next pass add exactly two fresh
                            ' ones. Without it the command would carry four or more values for two
                            ' placeholders.
                            cmdInsert.Parameters.Clear()
                        End With

                        With cmdInsertW.Parameters

                            .Add("", OleDb.OleDbType.LongVarChar).Value = lc.ID

                            ' Each Outputs item is cast to BeamColumnPlateOutputs, so an item of
                            ' another type throws InvalidCastException and stops the export
                            ' partway. Rows already written stay in the database.
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BoltsShearStrength
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BoltsShearCapacity

                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BearingStrength
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BearingCapacity

                            ' The weld strength values are scaled by 100 before storing, for
                            ' example 0.85 becomes 85. Their capacity columns are written
                            ' unscaled.
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldShearStrength * 100.0R
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldShearCapacity
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldDirectStrength * 100.0R
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldDirectCapacity

                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionPlateStrength
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionPlateCapacity

                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionBeamStrength
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionBeamCapacity


                            ' The two values read here are written into the columns named in the
                            ' statement's thirteenth and fourteenth positions, because binding is
                            ' purely positional.
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).TuboColumnAxialStrength
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).TuboColumnAxialCapacity

                            ' The last value fills [Fails]. In this branch it is bound with a
                            ' Double type.
                            .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).ComboFails

                            ' Writes the check row for this load case, then clears the parameters
                            ' so the next pass can bind its own 16 values.
                            cmdInsertW.ExecuteNonQuery()
                            cmdInsertW.Parameters.Clear()
                        End With

                        i = i + 1
                    Next
                Else
                    ' Filtered mode walks the full list so that i keeps counting every load case,
                    ' including those that are skipped.
                    For Each lc As LoadCaseV In values.LoadCases
                        ' The comparison is an exact string match. Every load case with that ID is
                        ' written, and if none matches, both tables stay empty without any error.
                        If lc.ID = LoadCaseName Then
                            With cmdInsert.Parameters
                                .Add("", OleDb.OleDbType.LongVarChar).Value = lc.ID

                                .Add("", OleDb.OleDbType.Double).Value = lc.Ved

                                cmdInsert.ExecuteNonQuery()
                                cmdInsert.Parameters.Clear()
                            End With

                            With cmdInsertW.Parameters

                                .Add("", OleDb.OleDbType.LongVarChar).Value = lc.ID

                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BoltsShearStrength
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BoltsShearCapacity

                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BearingStrength
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).BearingCapacity

                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldShearStrength * 100.0R
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldShearCapacity
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldDirectStrength * 100.0R
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).WeldDirectCapacity

                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionPlateStrength
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionPlateCapacity

                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionBeamStrength
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).DivulsionBeamCapacity


                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).TuboColumnAxialStrength
                                .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).TuboColumnAxialCapacity

                                ' In this branch [Fails] is bound as Boolean.
                                .Add("", OleDb.OleDbType.Boolean).Value = CType(values.Outputs.Item(i), BeamColumnPlateOutputs).ComboFails

                                cmdInsertW.ExecuteNonQuery()
                                cmdInsertW.Parameters.Clear()
                            End With

                        End If
                        ' The counter advances outside the If, so for a match in the fourth
                        ' position Outputs.Item(3) is read, even though the first three cases were
                        ' not written.
                        i = i + 1
                    Next
                End If
            End With

        Catch ex As Exception
            Throw ex
        Finally
            ' Both commands used this one connection, so closing it here ends the whole export of
            ' results, whether it finished or threw partway.
            Conn.Close()
        End Try

    End Sub
End Class
