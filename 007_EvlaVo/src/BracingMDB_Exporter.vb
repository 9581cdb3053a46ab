' Copies a bracing-connection Access template database to an output path, then fills its tables
' with OleDb INSERT statements through the Jet 4.0 provider. The constructor must run first. It
' finds the template, copies it, and stores the copy's path in dbFile, which every insert method
' reads to open its own connection. Each public method takes a table name and a value object,
' builds a parameterized INSERT with ? placeholders, binds the values in column order, executes it
' once and closes the connection in Finally. Outputs is the exception: it writes one row per load
' case into each of two tables, pairing each load case with the result at the same list position.
Imports UILibrary
Imports System.Data.OleDb
Public Class BracingMDB_Exporter
    ''' <summary>
    ''' The default template folder is a sibling of the startup folder. LastIndexOf finds the final
    ''' separator, Substring drops the last path segment, and \mdb_templates is appended, so a
    ''' startup path of X\bin gives X\mdb_templates. The constructor replaces this value when
    ''' mdb_dir is non-empty.
    ''' </summary>
    Public workDir As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates"
    ''' <summary>
    ''' One connection field shared by all insert methods. Each call overwrites it with a new
    ''' connection and closes it in Finally, so two calls running at once on the same instance would
    ''' replace each other's connection.
    ''' </summary>
    Private Conn As OleDbConnection
    ''' <summary>
    ''' Name of the template file. It also forms the default output name: the constructor puts an
    ''' underscore in front of it.
    ''' </summary>
    Private tmplFilename As String = "Bracing.mdb"
    ''' <summary>
    ''' Set by the constructor from its first argument.
    ''' </summary>
    Private connection As BracingConnection
    ''' <summary>
    ''' Full path of the copied database that every insert opens. Only the constructor assigns it,
    ''' so the insert methods depend on construction having succeeded.
    ''' </summary>
    Private dbFile As String

    ''' <summary>
    ''' Resolves the template folder and the output path, checks that the template exists, and
    ''' copies it so that later inserts work on a fresh copy rather than on the template.
    ''' </summary>
    Sub New(ByVal _connection As BracingConnection, Optional ByVal OutputDir As String = "", _
            Optional ByVal FileName As String = "", Optional ByVal mdb_dir As String = "")
        ' An empty mdb_dir keeps the default workDir. Any other value replaces it before the
        ' template path is built, and it also becomes the default output folder.
        If Not mdb_dir = "" Then
            workDir = mdb_dir
        End If
        connection = _connection
        Dim datafile = workDir & "\" & tmplFilename, _
            outputFile As String
        ' Without OutputDir the copy goes next to the template as _Bracing.mdb. With OutputDir the
        ' copy is OutputDir\FileName, where FileName is appended exactly as given with no
        ' extension added.
        If OutputDir = "" Then
            outputFile = workDir & "\_" & tmplFilename
        Else
            outputFile = OutputDir & "\" & FileName
        End If
        ' Checked before copying, so a missing template is reported as an ApplicationException
        ' naming the full path instead of as a file error from File.Copy.
        If Not IO.File.Exists(datafile) Then
            Throw New ApplicationException(datafile & " template file was not found in application directory.")
        End If
        ' Overwrite is True, so any existing file at outputFile, including an earlier export, is
        ' replaced and starts again with only the template's contents.
        System.IO.File.Copy(datafile, outputFile, True)
        dbFile = outputFile
    End Sub
    ''' <summary>
    ''' Inserts one row describing a member section into the table called name. The 25 ?
    ''' placeholders are positional: OleDb ignores the empty parameter names, so the Add calls below
    ''' must follow exactly the column order of the INSERT list. Adding or moving a column means
    ''' changing both lists together.
    ''' </summary>
    Public Sub Member(ByVal name As String, ByVal values As Membervalues)
        ' A new connection is built on every call from dbFile, which the constructor must already
        ' have set to the copied database.
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        ' The table name is joined into the SQL text inside brackets, because a table name cannot
        ' be passed as a parameter. Only the column values use placeholders.
        Dim sql As String = "INSERT INTO [" & name & _
            "] ([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy]," & _
            "[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim v_ As Membervalues = values
            Dim cmd As OleDbCommand = New OleDbCommand(sql, Conn)
            cmd.CommandType = CommandType.Text
            Dim sec_name As String
            ' For a welded section the stored SectionName is the literal Welded, whatever
            ' v_.SectionName holds. The Welded flag itself is still written to its own column
            ' further down.
            If v_.Welded Then
                sec_name = "Welded"
            Else
                sec_name = v_.SectionName
            End If
            With cmd.Parameters
                ' ID is always 1 here, so every row this method writes carries the same ID.
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = sec_name
                .Add("", OleDbType.LongVarChar).Value = v_.SteelQuality
                .Add("", OleDbType.Double).Value = v_.h
                .Add("", OleDbType.Double).Value = v_.b
                .Add("", OleDbType.Double).Value = v_.tf
                .Add("", OleDbType.Double).Value = v_.tw
                .Add("", OleDbType.Double).Value = v_.d
                .Add("", OleDbType.Double).Value = v_.t
                .Add("", OleDbType.Boolean).Value = v_.Welded
                .Add("", OleDbType.Double).Value = v_.r
                .Add("", OleDbType.Double).Value = v_.r_weld
                .Add("", OleDbType.Double).Value = v_.fy
                .Add("", OleDbType.Double).Value = v_.fu
                .Add("", OleDbType.Double).Value = v_.Area
                .Add("", OleDbType.Double).Value = v_.Iy
                .Add("", OleDbType.Double).Value = v_.Iz
                .Add("", OleDbType.Double).Value = v_.Iradiusy
                .Add("", OleDbType.Double).Value = v_.Iradiusz
                .Add("", OleDbType.Double).Value = v_.Wply
                .Add("", OleDbType.Double).Value = v_.Wplz
                .Add("", OleDbType.Boolean).Value = v_.isI
                .Add("", OleDbType.Boolean).Value = v_.isH
                .Add("", OleDbType.Boolean).Value = v_.isO
                .Add("", OleDbType.Boolean).Value = v_.isO2
            End With
            ' Runs once per call, so each call adds exactly one row.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any failure from Open, binding or executing goes back to the caller, and the Finally
            ' block closes the connection on the way out.
            Throw ex
        Finally
            ' Runs on both the success path and the failure path, so no call leaves the connection
            ' open.
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as Member, for a leg channel table with 17 placeholders. The order here is d,
    ''' b, t, L, fy, fu, Welded, then the section properties, which differs from Member's order. The
    ''' Add sequence must follow this method's own column list.
    ''' </summary>
    Public Sub LegChannel(ByVal name As String, ByVal values As LegChannelvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql As String = "INSERT INTO [" & name & _
            "] ([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) " & _
            "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim v_ As LegChannelvalues = values
            Dim cmd As OleDbCommand = New OleDbCommand(sql, Conn)
            cmd.CommandType = CommandType.Text
            Dim sec_name As String
            ' Same substitution as in Member: welded legs are stored under the section name
            ' Welded.
            If v_.Welded Then
                sec_name = "Welded"
            Else
                sec_name = v_.SectionName
            End If
            With cmd.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = sec_name
                .Add("", OleDbType.LongVarChar).Value = v_.SteelQuality
                ' Dimensions come before the strengths and the Welded flag, matching
                ' [d],[b],[t],[L],[fy],[fu],[Welded] in the SQL.
                .Add("", OleDbType.Double).Value = v_.d
                .Add("", OleDbType.Double).Value = v_.b
                .Add("", OleDbType.Double).Value = v_.t
                .Add("", OleDbType.Double).Value = v_.L
                .Add("", OleDbType.Double).Value = v_.fy
                .Add("", OleDbType.Double).Value = v_.fu
                .Add("", OleDbType.Boolean).Value = v_.Welded
                .Add("", OleDbType.Double).Value = v_.Area
                .Add("", OleDbType.Double).Value = v_.Iy
                .Add("", OleDbType.Double).Value = v_.Iz
                .Add("", OleDbType.Double).Value = v_.Wply
                .Add("", OleDbType.Double).Value = v_.Wplz
                .Add("", OleDbType.Double).Value = v_.Iradiusy
                .Add("", OleDbType.Double).Value = v_.Iradiusz
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one bolt row of 17 positional values. Unlike the section inserts there is no Welded
    ''' substitution, so Type and Quality are written exactly as passed.
    ''' </summary>
    Public Sub Bolt(ByVal name As String, ByVal values As Boltvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql As String = "INSERT INTO [" & name & _
            "] ([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim v_ As Boltvalues = values
            Dim cmd As OleDbCommand = New OleDbCommand(sql, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = v_.Type
                .Add("", OleDbType.LongVarChar).Value = v_.Quality
                .Add("", OleDbType.Double).Value = v_.BoltArea
                .Add("", OleDbType.Double).Value = v_.BoltEffectiveArea
                ' The three flag columns CustomDims, OversizeHoles and UseAs sit between the areas
                ' and the diameters, and are bound as Boolean in that same order.
                .Add("", OleDbType.Boolean).Value = v_.CustomDims
                .Add("", OleDbType.Boolean).Value = v_.OversizeHoles
                .Add("", OleDbType.Boolean).Value = v_.UseAs
                .Add("", OleDbType.Double).Value = v_.d
                .Add("", OleDbType.Double).Value = v_.d0
                .Add("", OleDbType.Double).Value = v_.dn
                .Add("", OleDbType.Double).Value = v_.dw
                .Add("", OleDbType.Double).Value = v_.fyb
                .Add("", OleDbType.Double).Value = v_.fub
                .Add("", OleDbType.Double).Value = v_.th
                .Add("", OleDbType.Double).Value = v_.tn
                .Add("", OleDbType.Double).Value = v_.tw
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one plate-with-bolts row of 11 values. Columns and Rows are bound as Integer, and
    ''' the steel quality is bound last to match its place at the end of the column list.
    ''' </summary>
    Public Sub PlateBolts(ByVal name As String, ByVal values As PlateBoltsValues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql As String = "INSERT INTO [" & name & _
            "] ([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos],[SteelQuality]) VALUES (?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim v_ As PlateBoltsValues = values
            Dim cmd As OleDbCommand = New OleDbCommand(sql, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.Double).Value = v_.height
                .Add("", OleDbType.Double).Value = v_.width
                .Add("", OleDbType.Double).Value = v_.thickness
                .Add("", OleDbType.Integer).Value = v_.Columns
                .Add("", OleDbType.Integer).Value = v_.Rows
                .Add("", OleDbType.Double).Value = v_.e1
                .Add("", OleDbType.Double).Value = v_.e1tonos
                .Add("", OleDbType.Double).Value = v_.e2
                .Add("", OleDbType.Double).Value = v_.e2tonos
                .Add("", OleDbType.LongVarChar).Value = v_.SteelQuality
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one end-plate row of 25 values, in this order: plate size; Integer row and column
    ''' counts for the up, beside and below bolt groups; e1 and an e2 pair for each group; fy and
    ''' fu; h_over; and the four shape flags.
    ''' </summary>
    Public Sub EndPlateBolts(ByVal name As String, ByVal values As EndplateBoltsvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql As String = "INSERT INTO [" & name & _
            "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow]," & _
            "[ColumnsBelow],[e1],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over]," & _
            "[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim v_ As EndplateBoltsvalues = values
            Dim cmd As OleDbCommand = New OleDbCommand(sql, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = v_.SteelQuality
                .Add("", OleDbType.Double).Value = v_.height
                .Add("", OleDbType.Double).Value = v_.width
                .Add("", OleDbType.Double).Value = v_.thickness
                ' Six Integer counts follow in pairs, rows then columns, for the up, beside and
                ' below groups. The SQL lists them in the same order.
                .Add("", OleDbType.Integer).Value = v_.RowsUp
                .Add("", OleDbType.Integer).Value = v_.ColumnsUp
                .Add("", OleDbType.Integer).Value = v_.RowsBeside
                .Add("", OleDbType.Integer).Value = v_.ColumnsBeside
                .Add("", OleDbType.Integer).Value = v_.RowsBelow
                .Add("", OleDbType.Integer).Value = v_.ColumnsBelow
                ' The e2 distances alternate between the plain value and its tonos value for each
                ' group. Swapping a pair here would store values in the wrong columns without
                ' raising any error, since both are Double.
                .Add("", OleDbType.Double).Value = v_.e1
                .Add("", OleDbType.Double).Value = v_.e2up
                .Add("", OleDbType.Double).Value = v_.e2tonosup
                .Add("", OleDbType.Double).Value = v_.e2beside
                .Add("", OleDbType.Double).Value = v_.e2tonosbeside
                .Add("", OleDbType.Double).Value = v_.e2below
                .Add("", OleDbType.Double).Value = v_.e2tonosbelow
                .Add("", OleDbType.Double).Value = v_.fy
                .Add("", OleDbType.Double).Value = v_.fu
                .Add("", OleDbType.Double).Value = v_.h_over
                .Add("", OleDbType.Boolean).Value = v_.isI
                .Add("", OleDbType.Boolean).Value = v_.isH
                .Add("", OleDbType.Boolean).Value = v_.isO
                .Add("", OleDbType.Boolean).Value = v_.isO2
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one section row of 18 values. The six shape columns L, L2, U, U2, RHS and CHS are
    ''' bound as Boolean, and fy and fu are bound as Integer, while most other numeric values in
    ''' this class use Double.
    ''' </summary>
    Public Sub Section(ByVal name As String, ByVal values As Sectionsvalues)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql As String = "INSERT INTO [" & name & _
            "] ([ID],[SectionName],[SteelQuality],[h],[b],[d],[t],[tf],[tw],[Welded]," & _
            "[L],[L2],[U],[U2],[RHS],[CHS],[fy],[fu]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim v_ As Sectionsvalues = values
            Dim cmd As OleDbCommand = New OleDbCommand(sql, Conn)
            cmd.CommandType = CommandType.Text
            Dim sec_name As String
            ' Welded sections are stored under the name Welded, as in Member and LegChannel.
            If v_.Welded Then
                sec_name = "Welded"
            Else
                sec_name = v_.SectionName
            End If
            With cmd.Parameters
                .Add("", OleDbType.Integer).Value = 1
                .Add("", OleDbType.LongVarChar).Value = sec_name
                .Add("", OleDbType.LongVarChar).Value = v_.SteelQuality
                .Add("", OleDbType.Double).Value = v_.h
                .Add("", OleDbType.Double).Value = v_.b
                .Add("", OleDbType.Double).Value = v_.d
                .Add("", OleDbType.Double).Value = v_.t
                .Add("", OleDbType.Double).Value = v_.tf
                .Add("", OleDbType.Double).Value = v_.tw
                .Add("", OleDbType.Boolean).Value = v_.Welded
                .Add("", OleDbType.Boolean).Value = v_.L
                .Add("", OleDbType.Boolean).Value = v_.L2
                .Add("", OleDbType.Boolean).Value = v_.U
                .Add("", OleDbType.Boolean).Value = v_.U2
                .Add("", OleDbType.Boolean).Value = v_.RHS
                .Add("", OleDbType.Boolean).Value = v_.CHS
                .Add("", OleDbType.Integer).Value = v_.fy
                .Add("", OleDbType.Integer).Value = v_.fu
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the connection-level inputs of a BracingConnection, 19 values in all. ProjectName and
    ''' ConnectionName come from the object itself; the geometry, the type flags, the plate quality
    ''' and the design options come from its Data member.
    ''' </summary>
    Public Sub Other(ByVal name As String, ByVal values As BracingConnection)
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim sql As String = "INSERT INTO [" & name & _
        "] ([ID],[ProjectName],[ConnectionName],[a],[a2],[Type1],[Type1b],[Type2],[Type3],[Angle],[Thickness]," & _
        "[s1],[s2],[t],[aMember],[PlateSteelQuality],[acd],[DuctilityDesign],[WeldedConnection])" & _
        " VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim v_ As BracingConnection = values
            Dim cmd As OleDbCommand = New OleDbCommand(sql, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                ' In this insert the ID is bound as LongVarChar with the value 1; the other
                ' inserts bind it as Integer.
                .Add("", OleDbType.LongVarChar).Value = 1
                .Add("", OleDbType.LongVarChar).Value = v_.ProjectName
                .Add("", OleDbType.LongVarChar).Value = v_.ConnectionName
                .Add("", OleDbType.Double).Value = v_.Data.a
                .Add("", OleDbType.Double).Value = v_.Data.a2
                ' Four Boolean type flags, Type1, Type1b, Type2 and Type3, are bound in the same
                ' order as in the column list.
                .Add("", OleDbType.Boolean).Value = v_.Data.Type1
                .Add("", OleDbType.Boolean).Value = v_.Data.Type1b
                .Add("", OleDbType.Boolean).Value = v_.Data.Type2
                .Add("", OleDbType.Boolean).Value = v_.Data.Type3
                .Add("", OleDbType.Double).Value = v_.Data.Angle
                .Add("", OleDbType.Double).Value = v_.Data.Thickness
                .Add("", OleDbType.Double).Value = v_.Data.s1
                .Add("", OleDbType.Double).Value = v_.Data.s2
                .Add("", OleDbType.Double).Value = v_.Data.t
                .Add("", OleDbType.Double).Value = v_.Data.aMember
                .Add("", OleDbType.LongVarChar).Value = v_.Data.PlateSteelQuality
                .Add("", OleDbType.Double).Value = v_.Data.acd
                .Add("", OleDbType.Boolean).Value = v_.Data.DuctilityDesign
                .Add("", OleDbType.Boolean).Value = v_.Data.WeldedConnection
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes results per load case into two tables. name1 gets the load case ID with N1 and N2
    ''' taken from Ned1 and Ned2; name2 gets the ID plus 27 check results. When AllLoadCases is
    ''' True, every load case is written; otherwise only those whose ID equals LoadCaseName.
    ''' values.Outputs is read by position, so it needs a BracingOutputs at each index the load case
    ''' loop reaches.
    ''' </summary>
    Public Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As BracingConnection, Optional ByVal AllLoadCases As Boolean = True, Optional ByVal LoadCaseName As String = "")
        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        ' Unlike the single-row inserts, these table names are joined into the SQL without
        ' brackets, so name1 and name2 must work as unbracketed identifiers.
        Dim sql As String = "INSERT INTO " & name1 & _
        " ([LoadCase],[N1],[N2]) VALUES (?,?,?)", _
                sql2 As String = "INSERT INTO " & name2 & _
        " ([LoadCase],[BoltsShearStrength],[BoltsShearCapacity],[BearingStrength],[BearingCapacity],[DuctileTensionFailure]," & _
        "[DuctileBoltsFailure],[BraceTensionStrength],[BraceTensionCapacity],[EqualStressWeldStrength_1_col],[EqualStressWeldCapacity_1_col]," & _
        "[NormalStressWeldStrength_1_col],[NormalStressWeldCapacity_1_col],[EqualStressWeldStrength_1_beam],[EqualStressWeldCapacity_1_beam]," & _
        "[NormalStressWeldStrength_1_beam],[NormalStressWeldCapacity_1_beam],[EqualStressWeldStrength_2],[EqualStressWeldCapacity_2]," & _
        "[NormalStressWeldStrength_2],[NormalStressWeldCapacity_2],[EqualStressWeldStrength_3],[EqualStressWeldCapacity_3]," & _
        "[NormalStressWeldStrength_3],[NormalStressWeldCapacity_3],[WeldStrength_nobolts],[WeldCapacity_nobolts],[Fails])" & _
        " VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            ' Both commands share the one open connection and are reused for every row; only their
            ' parameters change from row to row.
            Dim v_ As BracingConnection = values _
                , cmd1 As OleDbCommand = New OleDbCommand(sql, Conn) _
                , cmd2 As OleDbCommand = New OleDbCommand(sql2, Conn)
            cmd1.CommandType = CommandType.Text : cmd2.CommandType = CommandType.Text
            ' Position in values.Outputs that belongs to the current load case, advanced in step
            ' with the LoadCases enumeration.
            Dim i As Integer = 0
            If AllLoadCases Then

                ' Example: with load cases A, B and C, the rows for A use Outputs(0), B uses
                ' Outputs(1) and C uses Outputs(2). Each load case writes one row to name1 and one
                ' row to name2.
                For Each LC As LoadCaseN In values.LoadCases
                    With cmd1.Parameters
                        .Add("", OleDbType.LongVarChar).Value = LC.ID
                        .Add("", OleDbType.Double).Value = LC.Ned1
                        .Add("", OleDbType.Double).Value = LC.Ned2
                    End With
                    ' The parameters are cleared after each execute because Add appends. Without
                    ' the clear, the next load case's values would be added after the previous
                    ' ones instead of replacing them.
                    cmd1.ExecuteNonQuery() : cmd1.Parameters.Clear()
                    With cmd2.Parameters
                        .Add("", OleDbType.LongVarChar).Value = LC.ID
                        ' Each DirectCast reads the same list element again. The element at i must
                        ' be a BracingOutputs, or the cast throws InvalidCastException.
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BoltsShearStrength
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BoltsShearCapacity
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BearingStrength
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BearingCapacity
                        .Add("", OleDbType.Boolean).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).DuctileTensionFailure
                        .Add("", OleDbType.Boolean).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).DuctileBoltsFailure
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BraceTensionStrength
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BraceTensionCapacity
                        ' Weld strength values are multiplied by 100 before storing, while the
                        ' matching capacity is written unchanged. A strength of 0.85 is stored as
                        ' 85.
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_1_col * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_1_col
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_1_col * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_1_col
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_1_beam * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_1_beam
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_1_beam * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_1_beam
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_2 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_2
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_2 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_2
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_3 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_3
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_3 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_3
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).WeldStrength_nobolts * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).WeldCapacity_nobolts
                        ' ComboFails is stored in the column named Fails, the last of the 28
                        ' placeholders.
                        .Add("", OleDbType.Boolean).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).ComboFails
                    End With
                    cmd2.ExecuteNonQuery() : cmd2.Parameters.Clear()
                    i += 1
                Next
                ' Returns after writing all load cases, so the filtered loop below does not run.
                ' The Finally block still closes the connection.
                Exit Sub
            End If

            ' Filtered pass: only load cases whose ID equals LoadCaseName are written. If none
            ' match, neither table gets a row; if several match, each of them gets one row in both
            ' tables.
            For Each LC As LoadCaseN In values.LoadCases
                If LC.ID = LoadCaseName Then
                    With cmd1.Parameters
                        .Add("", OleDbType.LongVarChar).Value = LC.ID
                        .Add("", OleDbType.Double).Value = LC.Ned1
                        .Add("", OleDbType.Double).Value = LC.Ned2
                    End With
                    cmd1.ExecuteNonQuery() : cmd1.Parameters.Clear()
                    With cmd2.Parameters
                        .Add("", OleDbType.LongVarChar).Value = LC.ID
                        ' Reads Outputs at the load case's own position, not at a count of
                        ' matches, so the result stays paired with its load case.
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BoltsShearStrength
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BoltsShearCapacity
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BearingStrength
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BearingCapacity
                        .Add("", OleDbType.Boolean).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).DuctileTensionFailure
                        .Add("", OleDbType.Boolean).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).DuctileBoltsFailure
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BraceTensionStrength
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).BraceTensionCapacity
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_1_col * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_1_col
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_1_col * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_1_col
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_1_beam * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_1_beam
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_1_beam * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_1_beam
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_2 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_2
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_2 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_2
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldStrength_3 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).EqualStressWeldCapacity_3
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldStrength_3 * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).NormalStressWeldCapacity_3
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).WeldStrength_nobolts * 100
                        .Add("", OleDbType.Double).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).WeldCapacity_nobolts
                        .Add("", OleDbType.Boolean).Value = DirectCast(values.Outputs.Item(i), BracingOutputs).ComboFails
                    End With
                    cmd2.ExecuteNonQuery() : cmd2.Parameters.Clear()
                End If
                ' i advances for every load case, matched or not. A match at the third position
                ' therefore still reads Outputs(2).
                i += 1
            Next
        Catch ex As Exception
            ' An error from either command stops the export at that load case. No transaction
            ' wraps the loop, so rows already inserted stay in the file.
            Throw ex
        Finally
            ' Closes the shared connection after both the full pass and the filtered pass, and
            ' also after an error.
            Conn.Close()
        End Try
    End Sub
End Class
