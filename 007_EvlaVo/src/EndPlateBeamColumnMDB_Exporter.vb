' Copies an Access .mdb template to an output file and then fills that copy's tables through
' parameterized INSERT statements over the Jet OLE DB provider. The constructor must run first: it
' finds the template folder, copies the template over any existing target, and stores the copy's
' path in dbFile, which every writer method reads. Member, LegChannel, Bolt, PlateBolts,
' EndPlateBolts and Other each open a new connection, insert one row with ID 1 into the table they
' are given, and close the connection in Finally. Outputs writes a pair of rows per exported load
' case, matching each load case to the result at the same position in the Outputs collection.
Imports System.Data.OleDb
Imports UILibrary

Public Class EndPlateBeamColumnMDB_Exporter
	''' <summary>
	''' Takes the parent of the startup folder and appends the template folder name, so a startup
	''' folder X\bin gives X\mdb_templates. If StartupPath held no separator, LastIndexOf would
	''' return -1 and Substring would throw when the instance is created. The constructor replaces
	''' this value when mdb_dir is given.
	''' </summary>
	Public workDir As String = Application.StartupPath.Substring(0, Application.StartupPath.LastIndexOf(IO.Path.DirectorySeparatorChar)) & "\mdb_templates"
	''' <summary>
	''' Each writer method replaces this with a new connection to dbFile and closes it before
	''' returning, so no connection stays open between calls.
	''' </summary>
	Private Conn As OleDbConnection
	''' <summary>
	''' Used both as the template's name inside workDir and, with a leading underscore, as the
	''' default name of the copy.
	''' </summary>
	Private tmplFilename As String = "EndPlateBeamColumn.mdb"
	Private connection As EndPlateBeamColumnConnection
	''' <summary>
	''' Full path of the copied database that all inserts target; set only by the constructor.
	''' </summary>
	Private dbFile As String
	''' <summary>
	''' Precondition: the template must exist in workDir, or in mdb_dir when that is given. With no
	''' OutputDir the copy is written next to the template; otherwise it goes to OutputDir\FileName.
	''' FileName is not checked, so an OutputDir with an empty FileName gives a path ending in a
	''' backslash, and the copy then fails.
	''' </summary>
	Sub New(ByVal _connection As EndPlateBeamColumnConnection, Optional ByVal OutputDir As String = "", Optional ByVal FileName As String = "", Optional ByVal mdb_dir As String = "")

		' This must come before strSourceFile is built, because the source path reads workDir.
		If mdb_dir <> "" Then workDir = mdb_dir

		connection = _connection
		Dim strSourceFile As String = workDir & "\" & tmplFilename
		Dim strTargetFile As String
		If OutputDir = "" Then
			' With the default folder this gives workDir\_EndPlateBeamColumn.mdb, so the template
			' itself is never written to.
			strTargetFile = workDir & "\_" & tmplFilename
		Else
			strTargetFile = OutputDir & "\" & FileName
		End If

		' Checking first turns a missing template into an ApplicationException that names the
		' expected path, rather than the IO error File.Copy would raise.
		If Not System.IO.File.Exists(strSourceFile) Then
			Throw New ApplicationException(strSourceFile & " template file was not found in application directory.")
		End If
		' Overwrite is True, so each new exporter discards whatever an earlier export left in the
		' same target file and starts again from the template's contents.
		System.IO.File.Copy(strSourceFile, strTargetFile, True)
		dbFile = strTargetFile
	End Sub

	''' <summary>
	''' Inserts one section row into the table called name, which must already exist in the
	''' template. OLE DB binds the ? markers by position and ignores the empty parameter names, so
	''' the 25 Add calls must stay in the same order as the 25 columns. Every call writes ID 1, so
	''' repeated calls on one table add rows that share that ID.
	''' </summary>
	Sub Member(ByVal name As String, ByVal values As Membervalues)
		' Jet 4.0 is only available to 32-bit processes, so the host must run as 32-bit for Open
		' to succeed.
		Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

		' The table name is pasted into the SQL text inside brackets, not passed as a parameter,
		' so it must match a table in the template exactly.
		Dim strSQL As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[h],[b],[tf],[tw],[d],[t],[Welded],[r],[r_weld],[fy],[fu],[Area],[Iy],[Iz],[Iradiusy],[Iradiusz],[Wply],[Wplz],[IsI],[IsH],[IsO],[IsO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

		Try
			Conn.Open()

			With values
				Dim mycmd As New OleDbCommand(strSQL, Conn)
				mycmd.CommandType = CommandType.Text

				Dim secName As String
				' A welded section is stored under the literal name "Welded" in place of its
				' SectionName, and its Welded flag is still written to its own column further
				' down.
				If .Welded Then secName = "Welded" Else secName = .SectionName
				With mycmd.Parameters
					' ID is always the constant 1, never a value from the data.
					.Add("", OleDbType.Integer).Value = 1
					' Text values are bound as LongVarChar, the OLE DB type for long text.
					.Add("", OleDbType.LongVarChar).Value = secName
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
					.Add("", OleDbType.Boolean).Value = values.isI
					.Add("", OleDbType.Boolean).Value = values.isH
					.Add("", OleDbType.Boolean).Value = values.isO
					.Add("", OleDbType.Boolean).Value = values.isO2
				End With

				mycmd.ExecuteNonQuery()
			End With
		Catch ex As Exception
			Throw ex
		Finally
			' Runs on success and on failure alike; closing a connection that never opened does
			' not raise an error.
			Conn.Close()
		End Try

	End Sub

	''' <summary>
	''' Inserts one row with 17 columns describing a leg or channel section, keeping the same
	''' positional binding and the same "Welded" naming rule as Member.
	''' </summary>
	Sub LegChannel(ByVal name As String, ByVal values As LegChannelvalues)
		Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

		Dim strSQL As String = "INSERT INTO [" & name & "] ([ID],[SectionName],[SteelQuality],[d],[b],[t],[L],[fy],[fu],[Welded],[Area],[Iy],[Iz],[Wply],[Wplz],[Iradiusy],[Iradiusz]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

		Try
			Conn.Open()

			With values
				Dim mycmd As New OleDbCommand(strSQL, Conn)
				mycmd.CommandType = CommandType.Text

				Dim secName As String
				' As in Member, welded sections take the fixed name "Welded".
				If .Welded Then secName = "Welded" Else secName = .SectionName
				With mycmd.Parameters
					.Add("", OleDbType.Integer).Value = 1
					.Add("", OleDbType.LongVarChar).Value = secName
					.Add("", OleDbType.LongVarChar).Value = values.SteelQuality
					.Add("", OleDbType.Double).Value = values.d
					.Add("", OleDbType.Double).Value = values.b
					.Add("", OleDbType.Double).Value = values.t
					' L sits between t and fy here, so its Add call must stay in this slot to
					' match the column list.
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

				mycmd.ExecuteNonQuery()


			End With
		Catch ex As Exception
			Throw ex
		Finally
			Conn.Close()
		End Try

	End Sub

	''' <summary>
	''' Inserts one bolt row with 17 columns. No section-name substitution is done; Type and Quality
	''' are written as given.
	''' </summary>
	Sub Bolt(ByVal name As String, ByVal values As Boltvalues)
		Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

		Dim strSQL As String = "INSERT INTO [" & name & "] ([ID],[Type],[Quality],[BoltArea],[BoltEffectiveArea],[CustomDims],[OversizeHoles],[UseAs],[d],[d0],[dn],[dw],[fyb],[fub],[th],[tn],[tw]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

		Try
			Conn.Open()

			With values
				Dim mycmd As New OleDbCommand(strSQL, Conn)
				mycmd.CommandType = CommandType.Text

				With mycmd.Parameters
					.Add("", OleDbType.Integer).Value = 1
					.Add("", OleDbType.LongVarChar).Value = values.Type
					.Add("", OleDbType.LongVarChar).Value = values.Quality
					.Add("", OleDbType.Double).Value = values.BoltArea
					.Add("", OleDbType.Double).Value = values.BoltEffectiveArea
					' These three flags are bound as Boolean, so the template columns must be
					' Yes/No fields.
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

				mycmd.ExecuteNonQuery()

			End With
		Catch ex As Exception
			Throw ex
		Finally
			Conn.Close()
		End Try

	End Sub

	''' <summary>
	''' Inserts one plate row with 11 columns; SteelQuality comes last here, unlike the section
	''' tables, and its Add call follows that order.
	''' </summary>
	Sub PlateBolts(ByVal name As String, ByVal values As PlateBoltsValues)
		Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

		Dim strSQL As String = "INSERT INTO [" & name & "] ([ID],[height],[width],[thickness],[Columns],[Rows],[e1],[e1tonos],[e2],[e2tonos],[SteelQuality]) VALUES (?,?,?,?,?,?,?,?,?,?,?)"

		Try
			Conn.Open()

			With values
				Dim mycmd As New OleDbCommand(strSQL, Conn)
				mycmd.CommandType = CommandType.Text

				With mycmd.Parameters
					.Add("", OleDbType.Integer).Value = 1
					.Add("", OleDbType.Double).Value = values.height
					.Add("", OleDbType.Double).Value = values.width
					.Add("", OleDbType.Double).Value = values.thickness
					' Bolt column and row counts are bound as Integer, while the plate sizes and
					' edge distances are Double.
					.Add("", OleDbType.Integer).Value = values.Columns
					.Add("", OleDbType.Integer).Value = values.Rows
					.Add("", OleDbType.Double).Value = values.e1
					.Add("", OleDbType.Double).Value = values.e1tonos
					.Add("", OleDbType.Double).Value = values.e2
					.Add("", OleDbType.Double).Value = values.e2tonos
					.Add("", OleDbType.LongVarChar).Value = values.SteelQuality
				End With

				mycmd.ExecuteNonQuery()

			End With
		Catch ex As Exception
			Throw ex
		Finally
			Conn.Close()
		End Try

	End Sub

	''' <summary>
	''' Inserts one end-plate row with 25 columns: plate size, bolt counts and distances for the up,
	''' beside and below zones, material strengths, and four shape flags.
	''' </summary>
	Sub EndPlateBolts(ByVal name As String, ByVal values As EndplateBoltsvalues)
		Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

		Dim strSQL As String = "INSERT INTO [" & name & "] ([ID],[SteelQuality],[height],[width],[thickness],[RowsUp],[ColumnsUp],[RowsBeside],[ColumnsBeside],[RowsBelow],[ColumnsBelow],[e1],[e2up],[e2tonosup],[e2beside],[e2tonosbeside],[e2below],[e2tonosbelow],[fy],[fu],[h_over],[isI],[isH],[isO],[isO2]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

		Try
			Conn.Open()

			With values
				Dim mycmd As New OleDbCommand(strSQL, Conn)
				mycmd.CommandType = CommandType.Text

				With mycmd.Parameters
					.Add("", OleDbType.Integer).Value = 1
					.Add("", OleDbType.LongVarChar).Value = values.SteelQuality
					.Add("", OleDbType.Double).Value = values.height
					.Add("", OleDbType.Double).Value = values.width
					.Add("", OleDbType.Double).Value = values.thickness
					' The six bolt-count values are bound as Integer, in pairs of rows then
					' columns for each zone, matching the column list.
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
					.Add("", OleDbType.Boolean).Value = values.isI
					.Add("", OleDbType.Boolean).Value = values.isH
					.Add("", OleDbType.Boolean).Value = values.isO
					.Add("", OleDbType.Boolean).Value = values.isO2
				End With

				mycmd.ExecuteNonQuery()

			End With
		Catch ex As Exception
			Throw ex
		Finally
			Conn.Close()
		End Try

	End Sub

	''' <summary>
	''' Writes the connection's general settings as one 51-column row. ProjectName and
	''' ConnectionName come from values itself, and every other value comes from values.Data.
	''' </summary>
	Sub Other(ByVal name As String, ByVal values As EndPlateBeamColumnConnection)
		Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

		Dim strSQL As String = "INSERT INTO [" & name & "] ([ID],[ProjectName],[ConnectionName],[Left_Connection],[Lateral_Unbraced_Frame],[No_Upper_Floor],[Stiffener_over],[Stiffener_below],[Extend_col_over_fbeam],[bst],[tst],[dist_stiffeners],[ast_web_col],[fy_stiff],[dist_st_fbeam],[Haunch_left],[Haunch_right],[Stiffener_beam_right],[Stiffener_beam_left],[bst_beam_right],[bst_beam_left],[tst_beam_right],[tst_beam_left],[fy_stiff_beam_right],[fy_stiff_beam_left],[degrees_left],[degrees_right],[abp1_right],[abp2_right],[abp1_left],[abp2_left],[ah_fcol_left],[ah_fcol_right],[Lb_left],[Lb_right],[UseOfColumnWebPlates],[ls],[bs],[ts],[aColumnWebPlates],[BackingPlateUp_right],[BackingPlateDown_right],[BackingPlateUp_left],[BackingPlateDown_left],[BackingPlateSteelQuality],[hbp],[bbp],[tbp],[ebp],[dist_webplate_over_endplate],[CheckRotationalCapacity]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

		Try
			Conn.Open()

			With values
				Dim mycmd As New OleDbCommand(strSQL, Conn)
				mycmd.CommandType = CommandType.Text

				With mycmd.Parameters
					.Add("", OleDbType.Integer).Value = 1
					.Add("", OleDbType.LongVarChar).Value = values.ProjectName
					.Add("", OleDbType.LongVarChar).Value = values.ConnectionName
					.Add("", OleDbType.Boolean).Value = values.Data.Left_Connection
					.Add("", OleDbType.Boolean).Value = values.Data.Lateral_Unbraced_Frame
					.Add("", OleDbType.Boolean).Value = values.Data.No_Upper_Floor
					.Add("", OleDbType.Boolean).Value = values.Data.Stiffener_over
					.Add("", OleDbType.Boolean).Value = values.Data.Stiffener_below
					.Add("", OleDbType.Double).Value = values.Data.Extend_col_over_fbeam
					.Add("", OleDbType.Double).Value = values.Data.bst
					.Add("", OleDbType.Double).Value = values.Data.tst
					.Add("", OleDbType.Double).Value = values.Data.dist_stiffeners
					.Add("", OleDbType.Double).Value = values.Data.ast_web_col
					' fy_stiff and the two beam-stiffener strengths further down are bound as
					' Integer, while the other dimensions are bound as Double.
					.Add("", OleDbType.Integer).Value = values.Data.fy_stiff
					.Add("", OleDbType.Double).Value = values.Data.dist_st_fbeam
					.Add("", OleDbType.Boolean).Value = values.Data.Haunch_left
					.Add("", OleDbType.Boolean).Value = values.Data.Haunch_right
					.Add("", OleDbType.Boolean).Value = values.Data.Stiffener_beam_right
					.Add("", OleDbType.Boolean).Value = values.Data.Stiffener_beam_left
					.Add("", OleDbType.Double).Value = values.Data.bst_beam_right
					.Add("", OleDbType.Double).Value = values.Data.bst_beam_left
					.Add("", OleDbType.Double).Value = values.Data.tst_beam_right
					.Add("", OleDbType.Double).Value = values.Data.tst_beam_left
					.Add("", OleDbType.Integer).Value = values.Data.fy_stiff_beam_right
					.Add("", OleDbType.Integer).Value = values.Data.fy_stiff_beam_left
					.Add("", OleDbType.Double).Value = values.Data.degrees_left
					.Add("", OleDbType.Double).Value = values.Data.degrees_right
					.Add("", OleDbType.Double).Value = values.Data.abp1_right
					.Add("", OleDbType.Double).Value = values.Data.abp2_right
					.Add("", OleDbType.Double).Value = values.Data.abp1_left
					.Add("", OleDbType.Double).Value = values.Data.abp2_left
					.Add("", OleDbType.Double).Value = values.Data.ah_fcol_left
					.Add("", OleDbType.Double).Value = values.Data.ah_fcol_right
					.Add("", OleDbType.Double).Value = values.Data.Lb_left
					.Add("", OleDbType.Double).Value = values.Data.Lb_right
					.Add("", OleDbType.Boolean).Value = values.Data.UseOfColumnWebPlates
					.Add("", OleDbType.Double).Value = values.Data.ls
					.Add("", OleDbType.Double).Value = values.Data.bs
					.Add("", OleDbType.Double).Value = values.Data.ts
					.Add("", OleDbType.Double).Value = values.Data.aColumnWebPlates
					.Add("", OleDbType.Boolean).Value = values.Data.BackingPlateUp_right
					.Add("", OleDbType.Boolean).Value = values.Data.BackingPlateDown_right
					.Add("", OleDbType.Boolean).Value = values.Data.BackingPlateUp_left
					.Add("", OleDbType.Boolean).Value = values.Data.BackingPlateDown_left
					' The only text value in this row besides the two names.
					.Add("", OleDbType.LongVarChar).Value = values.Data.BackingPlateSteelQuality
					.Add("", OleDbType.Double).Value = values.Data.hbp
					.Add("", OleDbType.Double).Value = values.Data.bbp
					.Add("", OleDbType.Double).Value = values.Data.tbp
					.Add("", OleDbType.Double).Value = values.Data.ebp
					.Add("", OleDbType.Double).Value = values.Data.dist_webplate_over_endplate
					.Add("", OleDbType.Boolean).Value = values.Data.CheckRotationalCapacity
				End With

				mycmd.ExecuteNonQuery()

			End With
		Catch ex As Exception
			Throw ex
		Finally
			Conn.Close()
		End Try

	End Sub

	''' <summary>
	''' Writes the load cases into table name1 and the matching results into table name2, one row in
	''' each per exported load case. With AllLoadCases True every load case is written; otherwise
	''' only those whose ID equals LoadCaseName. The two rows are linked through the LoadCase
	''' column, which holds the load case ID.
	''' </summary>
	Sub Outputs(ByVal name1 As String, ByVal name2 As String, ByVal values As EndPlateBeamColumnConnection, ByVal AllLoadCases As Boolean, ByVal LoadCaseName As String)
		Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbFile)

		' Unlike the other methods, name1 and name2 are inserted without brackets, so they must be
		' table names that need no quoting. Neither table gets an ID column.
		Dim strSQL1 As String = "INSERT INTO " & name1 & " ([LoadCase],[Nc],[Vc],[Mc],[Nl],[Vl],[Ml],[Nr],[Vr],[Mr]) VALUES (?,?,?,?,?,?,?,?,?,?)"
		Dim strSQL2 As String = "INSERT INTO " & name2 & " ([LoadCase],[Momentcapacitytotal],[Mrd_left],[Momentcapacity_left],[Vrd_left],[Shearcapacity_left],[Mrd_right],[Momentcapacity_right],[Vrd_right],[Shearcapacity_right],[Rotation_right],[Rotation_left],[Weld_Capacity_right],[Weld_Capacity_left],[StiffnessZone_right],[StiffnessZone_left],[StrengthClass_right],[StrengthClass_left],[SufficientRotationCapacityEC_right],[NoNeedToCheckRotationCapacity_right],[SufficientRotationCapacityEC_left],[NoNeedToCheckRotationCapacity_left],[InteractionBoltsCapacity_right],[InteractionBoltsCapacity_left],[AxialExceedsUpperBound_right],[AxialExceedsUpperBound_left],[WeldColumnPlatesCapacity],[WeldStrengthColumnPlates],[minhb_right],[minhb_left],[FailColumnWebPlate_distances],[l_up_right_columnwebplates],[l_down_right_columnwebplates],[l_up_left_columnwebplates],[l_down_left_columnwebplates],[d1],[d2],[d3],[d4],[f1],[f2],[f3],[f4],[MinimumDistance_of_bp_over_first_bolt_row_right],[MinimumDistance_of_bp_over_first_bolt_row_left],[Extend_BP_over_FirstRow_right],[Extend_BP_over_FirstRow_left],[Fails]) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

		Try
			Conn.Open()

			With values
				Dim mycmd As New OleDbCommand(strSQL1, Conn)
				' Both commands share the open connection and are reused for every load case, so
				' only their parameter lists change between rows.
				Dim mycmd2 As New OleDbCommand(strSQL2, Conn)
				mycmd.CommandType = CommandType.Text
				mycmd2.CommandType = CommandType.Text
				' Position counter into values.Outputs: the load case at position i is paired with
				' Outputs(i). Outputs must therefore be ordered like LoadCases and hold at least
				' as many items as the highest position written.
				Dim i As Integer = 0
				If AllLoadCases = True Then

					' Every load case is written; if LoadCases is empty, nothing is inserted and
					' no error occurs.
					For Each item As LoadCase_10 In values.LoadCases
						With mycmd.Parameters
							' The load case ID is stored as text in LoadCase; the following nine
							' values are the column, left-beam and right-beam forces in the order
							' of the column list.
							.Add("", OleDbType.LongVarChar).Value = item.ID
							.Add("", OleDbType.Double).Value = item.Nedc
							.Add("", OleDbType.Double).Value = item.Vedc
							.Add("", OleDbType.Double).Value = item.Medc
							.Add("", OleDbType.Double).Value = item.Nedbl
							.Add("", OleDbType.Double).Value = item.Vedbl
							.Add("", OleDbType.Double).Value = item.Medbl
							.Add("", OleDbType.Double).Value = item.Nedbr
							.Add("", OleDbType.Double).Value = item.Vedbr
							.Add("", OleDbType.Double).Value = item.Medbr
							mycmd.ExecuteNonQuery()

							' Clearing is required because the commands are reused: without it,
							' the second load case would add ten more parameters on top of the
							' first ten, and the ten markers would no longer match.
							mycmd.Parameters.Clear()
						End With

						With mycmd2.Parameters
							.Add("", OleDbType.LongVarChar).Value = item.ID
							' Each value casts Outputs(i) to EndPlateBeamColumnOutputs; an item of
							' any other type raises InvalidCastException, which is passed to the
							' caller after earlier rows have already been inserted.
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Moment_Capacity_Total
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MRd_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Moment_Capacity_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).VRd_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Shear_Capacity_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MRd_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Moment_Capacity_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).VRd_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Shear_Capacity_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Rotation_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Rotation_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Weld_Capacity_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Weld_Capacity_left
							' The stiffness zone and strength class values are written as text,
							' not as numbers.
							.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StiffnessZone_right
							.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StiffnessZone_left
							.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StrengthClass_right
							.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StrengthClass_left
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).SufficientRotationCapacityEC_right
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).NoNeedToCheckRotationCapacity_right
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).SufficientRotationCapacityEC_left
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).NoNeedToCheckRotationCapacity_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).InteractionBoltsCapacity_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).InteractionBoltsCapacity_left
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).AxialExceedsUpperBound_right
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).AxialExceedsUpperBound_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).WeldColumnPlatesCapacity
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).WeldStrengthColumnPlates
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).minhb_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).minhb_left
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).FailColumnWebPlate_distances
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_up_right_columnwebplates
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_down_right_columnwebplates
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_up_left_columnwebplates
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_down_left_columnwebplates
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d1
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d2
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d3
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d4
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f1
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f2
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f3
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f4
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MinimumDistance_of_bp_over_first_bolt_row_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MinimumDistance_of_bp_over_first_bolt_row_left
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Extend_BP_over_FirstRow_right
							.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Extend_BP_over_FirstRow_left
							' ComboFails fills the column named Fails, the 48th and last marker.
							.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).ComboFails
							mycmd2.ExecuteNonQuery()

							' Cleared for the same reason as mycmd, so the next load case binds
							' exactly 48 values.
							mycmd2.Parameters.Clear()
						End With
						' Incremented only after both rows are written, so the next load case
						' reads the next output.
						i = i + 1
					Next
				Else
					' Selective mode: each load case whose ID equals LoadCaseName is written; if
					' none match, both tables stay unchanged and no error occurs, and if several
					' match, each one is written.
					For Each item As LoadCase_10 In values.LoadCases
						' For example, with load cases A, B and C and LoadCaseName B, only B is
						' written, and it reads Outputs(1) because i has already counted A.
						If item.ID = LoadCaseName Then
							With mycmd.Parameters
								.Add("", OleDbType.LongVarChar).Value = item.ID
								.Add("", OleDbType.Double).Value = item.Nedc
								.Add("", OleDbType.Double).Value = item.Vedc
								.Add("", OleDbType.Double).Value = item.Medc
								.Add("", OleDbType.Double).Value = item.Nedbl
								.Add("", OleDbType.Double).Value = item.Vedbl
								.Add("", OleDbType.Double).Value = item.Medbl
								.Add("", OleDbType.Double).Value = item.Nedbr
								.Add("", OleDbType.Double).Value = item.Vedbr
								.Add("", OleDbType.Double).Value = item.Medbr
								mycmd.ExecuteNonQuery()

								mycmd.Parameters.Clear()
							End With

							With mycmd2.Parameters
								.Add("", OleDbType.LongVarChar).Value = item.ID
								' Same field order and types as the all-cases branch; a change to
								' either list must be made in both branches.
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Moment_Capacity_Total
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MRd_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Moment_Capacity_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).VRd_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Shear_Capacity_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MRd_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Moment_Capacity_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).VRd_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Shear_Capacity_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Rotation_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Rotation_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Weld_Capacity_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Weld_Capacity_left
								.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StiffnessZone_right
								.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StiffnessZone_left
								.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StrengthClass_right
								.Add("", OleDbType.LongVarChar).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).StrengthClass_left
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).SufficientRotationCapacityEC_right
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).NoNeedToCheckRotationCapacity_right
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).SufficientRotationCapacityEC_left
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).NoNeedToCheckRotationCapacity_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).InteractionBoltsCapacity_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).InteractionBoltsCapacity_left
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).AxialExceedsUpperBound_right
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).AxialExceedsUpperBound_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).WeldColumnPlatesCapacity
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).WeldStrengthColumnPlates
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).minhb_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).minhb_left
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).FailColumnWebPlate_distances
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_up_right_columnwebplates
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_down_right_columnwebplates
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_up_left_columnwebplates
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).l_down_left_columnwebplates
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d1
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d2
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d3
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).d4
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f1
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f2
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f3
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).f4
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MinimumDistance_of_bp_over_first_bolt_row_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).MinimumDistance_of_bp_over_first_bolt_row_left
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Extend_BP_over_FirstRow_right
								.Add("", OleDbType.Double).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).Extend_BP_over_FirstRow_left
								.Add("", OleDbType.Boolean).Value = (CType(values.Outputs(i), EndPlateBeamColumnOutputs)).ComboFails
								mycmd2.ExecuteNonQuery()

								mycmd2.Parameters.Clear()
							End With
						End If
						' Incremented outside the If so that i counts every load case, matched or
						' not, and keeps the pairing with Outputs by position.
						i = i + 1
					Next
				End If

			End With
		Catch ex As Exception
			' Any failed insert or cast ends the export here; rows already inserted for earlier
			' load cases remain in the file.
			Throw ex
		Finally
			' Closes the shared connection after both loops, whether the export finished or
			' stopped on an error.
			Conn.Close()
		End Try

	End Sub

End Class
