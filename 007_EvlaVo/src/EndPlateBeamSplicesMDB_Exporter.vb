' Copies an Access template database to an output location and then fills its tables one row per
' call with the data of an end-plate beam splice: members, leg channels, bolts, plates, general
' connection data and per-load-case results. The constructor must run first, because it copies the
' template and stores the copy's path in dbFile, which every insert method opens through the Jet
' OLE DB provider. Each insert method opens its own connection, builds a positional INSERT, binds
' parameters in the same order as its column list, executes and closes in Finally. Outputs writes
' two tables together and pairs each load case with the result at the same list index.
Imports UILibrary

Public Class EndPlateBeamSplicesMDB_Exporter
    ''' <summary>
    ''' The default template folder is a sibling of the startup folder: "X\bin" is cut at its last
    ''' separator to "X" and becomes "X\mdb_templates". A startup path with no separator makes
    ''' LastIndexOf return -1, and Substring then throws while the object is being built.
    ''' </summary>
    Public workDir As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates"
    ''' <summary>
    ''' Replaced by a new connection at the start of every insert call, so it only ever refers to
    ''' the most recent call's connection.
    ''' </summary>
    Dim Conn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Names both the template to read and, with an underscore prefix, the default copy written
    ''' next to it.
    ''' </summary>
    Dim tmplFilename As String = "EndPlateBeamSplices.mdb"
    Dim connection As EndPlateBeamSplicesConnection
    ''' <summary>
    ''' Set once by the constructor; every insert method builds its connection string from this
    ''' path, so all rows go into the copy and never into the template.
    ''' </summary>
    Dim dbFile As String
    ''' <summary>
    ''' Callers choose either the default target, workDir\_EndPlateBeamSplices.mdb, or
    ''' OutputDir\FileName when OutputDir is given. FileName is used only together with OutputDir.
    ''' </summary>
    Sub New(ByVal _connection As EndPlateBeamSplicesConnection, Optional ByVal OutputDir As String = "", Optional ByVal FileName As String = "", Optional ByVal mdb_dir As String = "")
        '_____________________________________
        '   Find and Copy mdb Template
        '   file to use 
        '_____________________________________
        If mdb_dir <> "" Then
            ' This override must come before SourceFilePath is built, because both the source and
            ' the default target are derived from workDir.
            workDir = mdb_dir
        End If
        connection = _connection
        Dim SourceFilePath As String = workDir & "\" & tmplFilename
        Dim targetPath As String
        ' With an empty OutputDir the copy goes next to the template, prefixed with "_", so the
        ' template file itself is never the target.
        If OutputDir = "" Then
            targetPath = workDir & "\_" & tmplFilename
        Else
            targetPath = OutputDir & "\" & FileName
        End If
        ' The template is checked before copying, so a missing template raises
        ' ApplicationException with the searched path and nothing is written.
        If (Not System.IO.File.Exists(SourceFilePath)) Then
            Throw New ApplicationException(SourceFilePath & " template file was not found in application directory.")
        End If
        ' Overwrite is True, so an existing file at the target is replaced by a fresh, unfilled
        ' template on every construction.
        System.IO.File.Copy(SourceFilePath, targetPath, True)
        dbFile = targetPath
    End Sub
    ''' <summary>
    ''' Writes one row describing a section into the table named by name. The ? placeholders are
    ''' bound by position, so the empty parameter names are irrelevant and the 25 Add calls must
    ''' stay in exactly the order of the 25 columns. Inserting or moving a column in one place
    ''' without the other shifts every later value into the wrong field or causes a type error.
    ''' </summary>
    Sub Member(ByVal name As String, ByVal values As Membervalues)
        Conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        ' The table name is put inside square brackets and joined into the SQL text; only the
        ' values go through parameters.
        Dim StrQuery As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy],[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim values_ As Membervalues = values
            Dim cmd As New System.Data.OleDb.OleDbCommand(StrQuery, Conn)
            cmd.CommandType = CommandType.Text
            Dim temp As String
            ' For a welded section the SectionName column receives the literal "Welded" instead of
            ' the section's own name; the Welded flag is still written separately below.
            If values_.Welded = True Then
                temp = "Welded"
            Else
                temp = values_.SectionName
            End If
            With cmd.Parameters
                ' The ID column always receives 1 from this method, whatever is being written.
                .Add("", OleDb.OleDbType.Integer).Value = 1
                .Add("", OleDb.OleDbType.LongVarChar).Value = temp
                .Add("", OleDb.OleDbType.LongVarChar).Value = values_.SteelQuality
                .Add("", OleDb.OleDbType.Double).Value = values_.h
                .Add("", OleDb.OleDbType.Double).Value = values_.b
                .Add("", OleDb.OleDbType.Double).Value = values_.tf
                .Add("", OleDb.OleDbType.Double).Value = values_.tw
                .Add("", OleDb.OleDbType.Double).Value = values_.d
                .Add("", OleDb.OleDbType.Double).Value = values_.t
                .Add("", OleDb.OleDbType.Boolean).Value = values_.Welded
                .Add("", OleDb.OleDbType.Double).Value = values_.r
                .Add("", OleDb.OleDbType.Double).Value = values_.r_weld
                .Add("", OleDb.OleDbType.Double).Value = values_.fy
                .Add("", OleDb.OleDbType.Double).Value = values_.fu
                .Add("", OleDb.OleDbType.Double).Value = values_.Area
                .Add("", OleDb.OleDbType.Double).Value = values_.Iy
                .Add("", OleDb.OleDbType.Double).Value = values_.Iz
                .Add("", OleDb.OleDbType.Double).Value = values_.Iradiusy
                .Add("", OleDb.OleDbType.Double).Value = values_.Iradiusz
                .Add("", OleDb.OleDbType.Double).Value = values_.Wply
                .Add("", OleDb.OleDbType.Double).Value = values_.Wplz
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isI
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isH
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isO
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isO2
            End With
            ' One row per call; a failure here still reaches the Finally block, so the connection
            ' is closed before the exception is rethrown.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as Member with 17 columns. Iradiusy and Iradiusz come after Wply and Wplz here,
    ''' and the parameter order follows this method's own column list, not Member's.
    ''' </summary>
    Sub LegChannel(ByVal name As String, ByVal values As LegChannelvalues)
        Conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        Dim StrQuery As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim values_ As LegChannelvalues = values
            Dim cmd As New System.Data.OleDb.OleDbCommand(StrQuery, Conn)
            cmd.CommandType = CommandType.Text
            Dim temp As String
            ' The same name substitution as Member: welded channels are stored under the
            ' SectionName "Welded".
            If values_.Welded = True Then
                temp = "Welded"
            Else
                temp = values_.SectionName
            End If
            With cmd.Parameters
                .Add("", OleDb.OleDbType.Integer).Value = 1
                .Add("", OleDb.OleDbType.LongVarChar).Value = temp
                .Add("", OleDb.OleDbType.LongVarChar).Value = values_.SteelQuality
                .Add("", OleDb.OleDbType.Double).Value = values_.d
                .Add("", OleDb.OleDbType.Double).Value = values_.b
                .Add("", OleDb.OleDbType.Double).Value = values_.t
                .Add("", OleDb.OleDbType.Double).Value = values_.L
                .Add("", OleDb.OleDbType.Double).Value = values_.fy
                .Add("", OleDb.OleDbType.Double).Value = values_.fu
                .Add("", OleDb.OleDbType.Boolean).Value = values_.Welded
                .Add("", OleDb.OleDbType.Double).Value = values_.Area
                .Add("", OleDb.OleDbType.Double).Value = values_.Iy
                .Add("", OleDb.OleDbType.Double).Value = values_.Iz
                .Add("", OleDb.OleDbType.Double).Value = values_.Wply
                .Add("", OleDb.OleDbType.Double).Value = values_.Wplz
                .Add("", OleDb.OleDbType.Double).Value = values_.Iradiusy
                .Add("", OleDb.OleDbType.Double).Value = values_.Iradiusz

            End With
            ' Executes the single insert on the connection opened above, which Finally closes
            ' whether or not this succeeds.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one bolt row with 17 positional parameters. Unlike Member and LegChannel, Type is
    ''' written as given, with no substitution. CustomDims, OversizeHoles and UseAs are bound as
    ''' Boolean and the remaining measurements as Double.
    ''' </summary>
    Sub Bolt(ByVal name As String, ByVal values As Boltvalues)
        Conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        Dim StrQuery As String = "INSERT INTO [" & name & "] ([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim values_ As Boltvalues = values
            Dim cmd As New System.Data.OleDb.OleDbCommand(StrQuery, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                .Add("", OleDb.OleDbType.Integer).Value = 1
                .Add("", OleDb.OleDbType.LongVarChar).Value = values_.Type
                .Add("", OleDb.OleDbType.LongVarChar).Value = values_.Quality
                .Add("", OleDb.OleDbType.Double).Value = values_.BoltArea
                .Add("", OleDb.OleDbType.Double).Value = values_.BoltEffectiveArea
                .Add("", OleDb.OleDbType.Boolean).Value = values_.CustomDims
                .Add("", OleDb.OleDbType.Boolean).Value = values_.OversizeHoles
                .Add("", OleDb.OleDbType.Boolean).Value = values_.UseAs
                .Add("", OleDb.OleDbType.Double).Value = values_.d
                .Add("", OleDb.OleDbType.Double).Value = values_.d0
                .Add("", OleDb.OleDbType.Double).Value = values_.dn
                .Add("", OleDb.OleDbType.Double).Value = values_.dw
                .Add("", OleDb.OleDbType.Double).Value = values_.fyb
                .Add("", OleDb.OleDbType.Double).Value = values_.fub
                .Add("", OleDb.OleDbType.Double).Value = values_.th
                .Add("", OleDb.OleDbType.Double).Value = values_.tn
                .Add("", OleDb.OleDbType.Double).Value = values_.tw
            End With
            ' Parameters are added to a command created in this call, so nothing carries over to
            ' the next call.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one plate row with 10 positional parameters. Columns and Rows are bound as Integer
    ''' and the dimensions and edge distances as Double, so their Add calls must stay in these
    ''' positions.
    ''' </summary>
    Sub PlateBolts(ByVal name As String, ByVal values As PlateBoltsValues)
        Conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        Dim StrQuery As String = "INSERT INTO [" & name & "] ([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos]) VALUES (?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim values_ As PlateBoltsValues = values
            Dim cmd As New System.Data.OleDb.OleDbCommand(StrQuery, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                .Add("", OleDb.OleDbType.Integer).Value = 1
                .Add("", OleDb.OleDbType.Double).Value = values_.height
                .Add("", OleDb.OleDbType.Double).Value = values_.width
                .Add("", OleDb.OleDbType.Double).Value = values_.thickness
                .Add("", OleDb.OleDbType.Integer).Value = values_.Columns
                .Add("", OleDb.OleDbType.Integer).Value = values_.Rows
                .Add("", OleDb.OleDbType.Double).Value = values_.e1
                .Add("", OleDb.OleDbType.Double).Value = values_.e1tonos
                .Add("", OleDb.OleDbType.Double).Value = values_.e2
                .Add("", OleDb.OleDbType.Double).Value = values_.e2tonos
            End With
            ' Executes once; the connection is closed in Finally even if the insert fails.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one end-plate row with 25 positional parameters. The bolt layout is stored as three
    ''' groups (up, beside, below), each with a rows and a columns count bound as Integer, followed
    ''' by e1 and the three e2/e2tonos pairs in the same up, beside, below order as the column list.
    ''' </summary>
    Sub EndPlateBolts(ByVal name As String, ByVal values As EndplateBoltsvalues)
        Conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        Dim StrQuery As String = "INSERT INTO [" & name & "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim values_ As EndplateBoltsvalues = values
            Dim cmd As New System.Data.OleDb.OleDbCommand(StrQuery, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                .Add("", OleDb.OleDbType.Integer).Value = 1
                .Add("", OleDb.OleDbType.LongVarChar).Value = values_.SteelQuality
                .Add("", OleDb.OleDbType.Double).Value = values_.height
                .Add("", OleDb.OleDbType.Double).Value = values_.width
                .Add("", OleDb.OleDbType.Double).Value = values_.thickness
                .Add("", OleDb.OleDbType.Integer).Value = values_.RowsUp
                .Add("", OleDb.OleDbType.Integer).Value = values_.ColumnsUp
                .Add("", OleDb.OleDbType.Integer).Value = values_.RowsBeside
                .Add("", OleDb.OleDbType.Integer).Value = values_.ColumnsBeside
                .Add("", OleDb.OleDbType.Integer).Value = values_.RowsBelow
                .Add("", OleDb.OleDbType.Integer).Value = values_.ColumnsBelow
                .Add("", OleDb.OleDbType.Double).Value = values_.e1
                .Add("", OleDb.OleDbType.Double).Value = values_.e2up
                .Add("", OleDb.OleDbType.Double).Value = values_.e2tonosup
                .Add("", OleDb.OleDbType.Double).Value = values_.e2beside
                .Add("", OleDb.OleDbType.Double).Value = values_.e2tonosbeside
                .Add("", OleDb.OleDbType.Double).Value = values_.e2below
                .Add("", OleDb.OleDbType.Double).Value = values_.e2tonosbelow
                .Add("", OleDb.OleDbType.Double).Value = values_.fy
                .Add("", OleDb.OleDbType.Double).Value = values_.fu
                ' h_over comes after fy and fu and before the four section-type flags, matching
                ' its position in the column list above.
                .Add("", OleDb.OleDbType.Double).Value = values_.h_over
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isI
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isH
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isO
                .Add("", OleDb.OleDbType.Boolean).Value = values_.isO2
            End With
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the connection-wide data: the project and connection names come straight from values,
    ''' and every other column is read from values.Data.
    ''' </summary>
    Sub Other(ByVal name As String, ByVal values As EndPlateBeamSplicesConnection)
        Conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

        Dim StrQuery As String = "INSERT INTO [" & name & "] ([ID],[ProjectName],[ConnectionName],[aw],[afl],[degrees],[Theta],[UseOfHaunch],[bst_beam],[tst_beam],[ah_fcol],[h_haunch],[Stiffener_beam],[fy_stiff_beam]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()

            Dim values_ As EndPlateBeamSplicesConnection = values
            Dim cmd As New System.Data.OleDb.OleDbCommand(StrQuery, Conn)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                ' ID is bound as text here with the value 1, while the other insert methods bind
                ' it as Integer.
                .Add("", OleDb.OleDbType.LongVarChar).Value = 1
                .Add("", OleDb.OleDbType.LongVarChar).Value = values_.ProjectName
                .Add("", OleDb.OleDbType.LongVarChar).Value = values_.ConnectionName
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.aw
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.afl
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.degrees
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.Theta
                .Add("", OleDb.OleDbType.Boolean).Value = values_.Data.UseOfHaunch
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.bst_beam
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.tst_beam
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.ah_fcol
                .Add("", OleDb.OleDbType.Double).Value = values_.Data.h_haunch
                .Add("", OleDb.OleDbType.Boolean).Value = values_.Data.Stiffener_beam
                ' fy_stiff_beam is bound as Integer, unlike the other numeric fields of this row,
                ' which are bound as Double.
                .Add("", OleDb.OleDbType.Integer).Value = values_.Data.fy_stiff_beam
            End With
            ' Executes once; Finally closes the connection whether the insert succeeds or throws.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes load cases into name1 and their results into name2, both through one open connection.
    ''' Unlike the other methods, these table names are not bracketed, so a name with spaces would
    ''' break the SQL text. values.Outputs is read by the same index as values.LoadCases, so it must
    ''' hold at least as many entries as there are load cases, in the same order.
    ''' </summary>
    Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As EndPlateBeamSplicesConnection, ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)
        Conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)
        Dim LoadCasesQuery As String = "INSERT INTO " & name1 & " ([LoadCase],[N],[V],[M]) VALUES (?,?,?,?)"
        Dim OutQuery As String = "INSERT INTO " & name2 & " ([LoadCase],[Mrd],[MomentCapacity],[AxialExceedsUpperBound],[InteractionCapacity],[Vrd],[ShearCapacity],[WeldCapacity],[Sj],[Fails]) VALUES (?,?,?,?,?,?,?,?,?,?)"
        Try
            Conn.Open()
            Dim values_ As EndPlateBeamSplicesConnection = values
            Dim cmdLC As New System.Data.OleDb.OleDbCommand(LoadCasesQuery, Conn)
            Dim cmdOutput As New System.Data.OleDb.OleDbCommand(OutQuery, Conn)
            cmdLC.CommandType = CommandType.Text
            cmdOutput.CommandType = CommandType.Text

            ' counter is the index into values.Outputs and advances in step with the load case
            ' being visited.
            Dim counter As Integer = 0
            If AllLoadCases = True Then
                ' Writes every load case: each iteration inserts one row into name1 and the
                ' matching result row into name2.
                For Each l As LoadCaseMNV In values.LoadCases
                    With cmdLC.Parameters
                        .Add("", OleDb.OleDbType.LongVarChar).Value = l.ID
                        .Add("", OleDb.OleDbType.Double).Value = l.Ned
                        .Add("", OleDb.OleDbType.Double).Value = l.Ved
                        .Add("", OleDb.OleDbType.Double).Value = l.Med
                    End With
                    cmdLC.ExecuteNonQuery()
                    ' Both commands are reused across iterations, so their parameters are cleared
                    ' after each execute. Otherwise the next iteration would add 4 or 10 more
                    ' parameters than there are placeholders.
                    cmdLC.Parameters.Clear()

                    With cmdOutput.Parameters

                        .Add("", OleDb.OleDbType.LongVarChar).Value = l.ID
                        ' Each Outputs entry is cast to EndPlateBeamSplicesOutputs; an entry of
                        ' another type makes CType throw, which aborts the remaining inserts.
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).Mrd
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).MomentCapacity
                        .Add("", OleDb.OleDbType.Boolean).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).AxialExceedsUpperBound
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).InteractionCapacity
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).Vrd
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).ShearCapacity
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).WeldCapacity
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).Sj
                        ' The result's ComboFails value goes into the Fails column.
                        .Add("", OleDb.OleDbType.Boolean).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).ComboFails

                    End With
                    cmdOutput.ExecuteNonQuery()
                    cmdOutput.Parameters.Clear()
                    counter += 1
                Next
                ' Leaves after writing all cases so the filtered loop below is skipped; Finally
                ' still closes the connection.
                Exit Sub
            End If


            ' Filtered mode writes only the load cases whose ID equals LoadCaseName. When nothing
            ' matches, no rows are written to either table, and every case with a duplicate
            ' matching ID is written.
            For Each l As LoadCaseMNV In values.LoadCases
                ' Example: with load cases A, B and C and LoadCaseName "B", counter is 1 when B
                ' matches, so Outputs(1) is written with it.
                If l.ID = LoadCaseName Then
                    With cmdLC.Parameters
                        .Add("", OleDb.OleDbType.LongVarChar).Value = l.ID
                        .Add("", OleDb.OleDbType.Double).Value = l.Ned
                        .Add("", OleDb.OleDbType.Double).Value = l.Ved
                        .Add("", OleDb.OleDbType.Double).Value = l.Med
                    End With
                    cmdLC.ExecuteNonQuery()
                    cmdLC.Parameters.Clear()

                    With cmdOutput.Parameters
                        .Add("", OleDb.OleDbType.LongVarChar).Value = l.ID
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).Mrd
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).MomentCapacity
                        .Add("", OleDb.OleDbType.Boolean).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).AxialExceedsUpperBound
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).InteractionCapacity
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).Vrd
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).ShearCapacity
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).WeldCapacity
                        .Add("", OleDb.OleDbType.Double).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).Sj
                        .Add("", OleDb.OleDbType.Boolean).Value = CType(values.Outputs(counter), EndPlateBeamSplicesOutputs).ComboFails

                    End With
                    cmdOutput.ExecuteNonQuery()
                    cmdOutput.Parameters.Clear()

                End If
                ' counter advances for every case, matched or not, which keeps it equal to the
                ' case's position and pairs each written case with its own result.
                counter += 1
            Next

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs after either branch, including the early Exit Sub, and after any rethrown
            ' exception.
            Conn.Close()
        End Try
    End Sub
End Class
