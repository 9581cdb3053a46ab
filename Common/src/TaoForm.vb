' Shows a 3D model of a chosen connection in an OpenGL control and lets the user rotate, pan and
' zoom it with the mouse and a toolbar. Draw picks which builder on knot creates the model and
' sets the tooltips in Greek or English. Toolbar buttons send their Tag string to Execute, which
' changes the view fields, background, projection or load display. Mouse handlers and Execute only
' write shared view fields; MainLoop, started from Load, pumps events with DoEvents, redraws
' KnotDisplayList from those fields and rebuilds the projection on every pass until this form or
' its owner is disposed.
Imports Tao.Platform.Windows
Imports Tao.OpenGl

Partial Public Class TaoForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the control's GL context first, because every Gl state call below acts on that
    ''' context and needs it to exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer. 
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call 
        SimpleOpenGlControl1.InitializeContexts()
        Gl.glClearColor(0, 0, 0, 0)
        Gl.glShadeModel(Gl.GL_SMOOTH)

        ' Depth buffer setup
        Gl.glClearDepth(1)
        Gl.glEnable(Gl.GL_DEPTH_TEST)
        ' Depth is cleared to 1, the far end, and GL_LESS keeps a fragment only when it is
        ' strictly nearer than the stored one, so hidden faces of the model are dropped.
        Gl.glDepthFunc(Gl.GL_LESS)

        ' Stencil testing stays on for the life of the form; DrawScene clears the stencil buffer
        ' and writes 1 wherever the model is drawn.
        Gl.glEnable(Gl.GL_STENCIL_TEST)

        ' Really nice perspective calcs
        Gl.glHint(Gl.GL_PERSPECTIVE_CORRECTION_HINT, Gl.GL_NICEST)

    End Sub

    ''' <summary>
    ''' Frames drawn since the last Timer1 tick; MainLoop adds one per pass and Timer1_Tick shows
    ''' and resets it.
    ''' </summary>
    Dim FPSCount As Integer
    ''' <summary>
    ''' DemoStart is the tick count when MainLoop began; ElapsedTime is a smoothed time since then,
    ''' in the same tick units.
    ''' </summary>
    Dim DemoStart, ElapsedTime As Integer

    ''' <summary>
    ''' Drag anchor, shared by rotate and pan: the mouse position minus the offset current at
    ''' MouseDown, so a new drag continues from the current offset instead of jumping.
    ''' </summary>
    Dim xcoord As Integer
    Dim ycoord As Integer
    Dim axcoord As Integer
    Dim aycoord As Integer
    ''' <summary>
    ''' Rotation angles in degrees, one per pixel of drag: spin_xcoord turns the model about the Y
    ''' axis, spin_ycoord about the X axis.
    ''' </summary>
    Dim spin_xcoord As Integer
    Dim spin_ycoord As Integer
    ''' <summary>
    ''' Extra turn about the Z axis in degrees, set only by the preset views.
    ''' </summary>
    Dim z As Integer
    ''' <summary>
    ''' Pan offset in pixels; DrawScene divides by 300, so a 300-pixel drag moves the model one
    ''' unit.
    ''' </summary>
    Dim trans_xcoord, trans_ycoord As Single
    ''' <summary>
    ''' spin and translate are true only while a button is held in the matching mouse mode;
    ''' MouseMove changes angles or pan only then.
    ''' </summary>
    Dim spin As Boolean = False
    ''' <summary>
    ''' Distance term in wheel units: Zoom in subtracts 120, Zoom out adds 120, and the wheel adds
    ''' its Delta.
    ''' </summary>
    Dim zoom As Integer
    Dim updown As Integer = 0
    ''' <summary>
    ''' 1 rotates and 2 pans; kept in step with the pushed toolbar button and the cursor.
    ''' </summary>
    Dim mouse_mode As Integer = 1
    Dim translate As Boolean = False
    ''' <summary>
    ''' Selected model, kept so the view presets and the loads toggle can act on it.
    ''' </summary>
    Dim connection As Integer
    ''' <summary>
    ''' Read by ResizeScene on every pass of MainLoop, so a toggle takes effect on the next frame.
    ''' </summary>
    Dim ortho As Boolean = False
    Dim color_is_black As Boolean = True
    ''' <summary>
    ''' Only connections 0 to 9 build a model; any other value builds nothing. view2 and view3
    ''' show 7 to 9 as they show 1.
    ''' </summary>
    Public Sub Draw(ByVal _connection As Integer, ByVal LanguageIsGreek As Boolean)
        connection = _connection
        ' Every case calls a builder on knot with the same arguments; Execute's loads case repeats
        ' this switch, so a new connection must be added in both places.
        Select Case connection
            Case 0
                knot.CreateKnot(16, 64, 2.0F, 4.0F, 1.0F)
            Case 1
                knot.CreateKnot1(16, 64, 2.0F, 4.0F, 1.0F)
            Case 2
                knot.CreateKnot2(16, 64, 2.0F, 4.0F, 1.0F)
            Case 3
                knot.CreateKnot3(16, 64, 2.0F, 4.0F, 1.0F)
            Case 4
                knot.CreateKnot4(16, 64, 2.0F, 4.0F, 1.0F)
            Case 5
                knot.CreateKnot5(16, 64, 2.0F, 4.0F, 1.0F)
            Case 6
                knot.CreateKnot6(16, 64, 2.0F, 4.0F, 1.0F)
            Case 7
                knot.CreateKnot7(16, 64, 2.0F, 4.0F, 1.0F)
            Case 8
                knot.CreateKnot8(16, 64, 2.0F, 4.0F, 1.0F)
            Case 9
                knot.CreateKnot9(16, 64, 2.0F, 4.0F, 1.0F)

        End Select
        ' Tooltips are set by button index, so these indices must match the toolbar's button
        ' order.
        If LanguageIsGreek Then
            ToolBar1.Buttons(0).ToolTipText = "Περιστροφή"
            ToolBar1.Buttons(1).ToolTipText = "Μετακίνηση"
            ToolBar1.Buttons(3).ToolTipText = "Ζουμ προς τα μέσα"
            ToolBar1.Buttons(4).ToolTipText = "Ζουμ προς τα έξω"
            ToolBar1.Buttons(6).ToolTipText = "1η όψη"
            ToolBar1.Buttons(7).ToolTipText = "2η όψη"
            ToolBar1.Buttons(8).ToolTipText = "3η όψη"
            ToolBar1.Buttons(10).ToolTipText = "Αλλαγή χρώμα φόντου"
            ToolBar1.Buttons(11).ToolTipText = "Εμφάνιση θετικών φορτίων"
            ToolBar1.Buttons(12).ToolTipText = "Προβολή ortho"
        Else
            ToolBar1.Buttons(0).ToolTipText = "Rotate"
            ToolBar1.Buttons(1).ToolTipText = "Pan"
            ToolBar1.Buttons(3).ToolTipText = "Zoom in"
            ToolBar1.Buttons(4).ToolTipText = "Zoom out"
            ToolBar1.Buttons(6).ToolTipText = "1st view"
            ToolBar1.Buttons(7).ToolTipText = "2nd view"
            ToolBar1.Buttons(8).ToolTipText = "3rd view"
            ToolBar1.Buttons(10).ToolTipText = "Change background color"
            ToolBar1.Buttons(11).ToolTipText = "Show positive loads"
            ToolBar1.Buttons(12).ToolTipText = "Draw ortho"
        End If
    End Sub
    ''' <summary>
    ''' cmd is the Tag of the clicked toolbar button; an unknown tag changes nothing but the focus.
    ''' </summary>
    Private Sub Execute(ByVal cmd As String)
        Select Case cmd

            Case "rot"
                ToolBar1.Buttons(0).Pushed = True
                ToolBar1.Buttons(1).Pushed = False
                mouse_mode = 1
                ' The cursor is loaded from the Resources folder beside the program each time the
                ' mode is chosen.
                SimpleOpenGlControl1.Cursor = New System.Windows.Forms.Cursor(Application.StartupPath & "\Resources\rot.cur")
            Case "pan"
                ToolBar1.Buttons(0).Pushed = False
                ToolBar1.Buttons(1).Pushed = True
                mouse_mode = 2
                SimpleOpenGlControl1.Cursor = New System.Windows.Forms.Cursor(Application.StartupPath & "\Resources\pan.cur")
            Case "zoomin"
                ' Example: from zoom 0 one click gives -120, and DrawScene's depth -3 -
                ' (-120)/1000 becomes -2.88, nearer the viewer.
                zoom = zoom - 120
            Case "zoomout"
                zoom = zoom + 120
            Case "view1"
                ' Resets pan and every rotation to the front view; zoom is kept.
                trans_xcoord = 0
                trans_ycoord = 0
                spin_xcoord = 0
                spin_ycoord = 0
                z = 0
            Case "view2"
                ' Presets depend on the model; a connection with no case here keeps the current
                ' view.
                Select Case connection
                    Case 0
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 0
                        z = 0
                    Case 1, 7, 8, 9
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 0
                        z = 0
                    Case 2
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 0
                        spin_ycoord = -90
                        z = 90
                    Case 3
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 0
                        z = 0
                    Case 4
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 0
                        z = 0
                    Case 5
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 0
                        z = 0
                    Case 6
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 0
                        z = 0


                End Select
            Case "view3"
                Select Case connection
                    Case 0
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 0
                        spin_ycoord = 90
                        z = 0
                    Case 1, 7, 8, 9
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 0
                        spin_ycoord = 90
                        z = 0
                    Case 2
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 0
                        spin_ycoord = -90
                        z = 0
                    Case 3
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 90
                        z = 0
                    Case 4
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 90
                        z = 0
                    Case 5
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 90
                        spin_ycoord = 90
                        z = 0
                    Case 6
                        trans_xcoord = 0
                        trans_ycoord = 0
                        spin_xcoord = 0
                        spin_ycoord = 90
                        z = 0
                End Select
            Case "loads"
                ' Flips the button and knot.loads together, then rebuilds the current model so the
                ' change shows.
                If ToolBar1.Buttons(11).Pushed Then
                    ToolBar1.Buttons(11).Pushed = False
                    knot.loads = False
                Else
                    ToolBar1.Buttons(11).Pushed = True
                    knot.loads = True
                End If
                Select Case connection
                    Case 0
                        knot.CreateKnot(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 1
                        knot.CreateKnot1(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 2
                        knot.CreateKnot2(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 3
                        knot.CreateKnot3(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 4
                        knot.CreateKnot4(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 5
                        knot.CreateKnot5(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 6
                        knot.CreateKnot6(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 7
                        knot.CreateKnot7(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 8
                        knot.CreateKnot8(16, 64, 2.0F, 4.0F, 1.0F)
                    Case 9
                        knot.CreateKnot9(16, 64, 2.0F, 4.0F, 1.0F)

                End Select

            Case "color"
                ' The new clear color shows from the next glClear in DrawScene.
                If color_is_black Then
                    color_is_black = False
                    Gl.glClearColor(1, 1, 1, 0)
                Else
                    color_is_black = True
                    Gl.glClearColor(0, 0, 0, 0)
                End If
            Case "ortho"

                If ToolBar1.Buttons(12).Pushed Then
                    ToolBar1.Buttons(12).Pushed = False
                    Me.ortho = False
                Else
                    ToolBar1.Buttons(12).Pushed = True
                    Me.ortho = True
                End If

        End Select
        ' Focus returns to the GL control so it keeps receiving wheel events after a toolbar
        ' click.
        SimpleOpenGlControl1.Focus()
    End Sub
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Matches mouse_mode's starting value of 1, rotate.
        ToolBar1.Buttons(0).Pushed = True
        SimpleOpenGlControl1.Cursor = New System.Windows.Forms.Cursor(Application.StartupPath & "\Resources\rot.cur")
        Me.Show()
        ' MainLoop starts once Load (and the owner's Load that showed this form) has finished, so
        ' both windows are mapped (Mono maps a form only after its Load returns). From then on,
        ' every event (mouse, toolbar, timer) is handled through the DoEvents calls inside the loop.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.MainLoop))
    End Sub

    Public Sub MainLoop()
        DemoStart = Kernel.GetTickCount()
        ' Mono scales the form and its controls for its font after the designer's sizes were set;
        ' the GL control is fitted to the scaled form again.
        Form1_Resize(Me, EventArgs.Empty)
        ' The loop ends when this form or its owner (the program's main form) is gone, so closing
        ' the program ends it.
        Dim mainForm As Form = Me.Owner
        Do While Not (Me.IsDisposed OrElse (mainForm IsNot Nothing AndAlso mainForm.IsDisposed))
            ' ElapsedTime is averaged with its previous value: with 1000 before and 1200 now it
            ' becomes 1100, damping jumps between passes.
            Dim lastElapsed As Integer = ElapsedTime
            ElapsedTime = Kernel.GetTickCount() - DemoStart
            ElapsedTime = (lastElapsed + ElapsedTime) \ 2
            ' Input, toolbar and timer events all run here, before the frame is drawn from the
            ' fields they set.
            Application.DoEvents()

            DrawScene()

            SimpleOpenGlControl1.Invalidate()
            FPSCount += 1

            ' The projection is rebuilt on every pass, which is how an ortho toggle reaches the
            ' screen without a resize.
            ResizeScene()
        Loop
        ' The main form's closing ran inside the loop's DoEvents, which took the message that would
        ' have ended the application's message loop; so the program is ended here.
        If mainForm IsNot Nothing AndAlso mainForm.IsDisposed Then close_me()

    End Sub

    Private Sub DrawScene()
        ' All three buffers are cleared each frame; the stencil clear pairs with the stencil
        ' writes set up below.
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT Or Gl.GL_DEPTH_BUFFER_BIT Or Gl.GL_STENCIL_BUFFER_BIT)
        Gl.glLoadIdentity()
        Gl.glPolygonMode(Gl.GL_FRONT, Gl.GL_FILL)
        Gl.glPolygonMode(Gl.GL_BACK, Gl.GL_FILL)
        Gl.glStencilFunc(Gl.GL_ALWAYS, 1, 1)
        Gl.glStencilOp(Gl.GL_REPLACE, Gl.GL_REPLACE, Gl.GL_REPLACE)
        ' The modelview matrix is rebuilt from identity each frame; the calls act on the model in
        ' reverse order, turning about Z, then Y, then X, then moving it. Screen Y grows downward,
        ' hence the minus on the pan.
        Gl.glTranslatef(trans_xcoord / 300, -trans_ycoord / 300, -3 - zoom / 1000)
        Gl.glRotatef(spin_ycoord, 1.0F, 0.0F, 0.0F)
        Gl.glRotatef(spin_xcoord, 0.0F, 1.0F, 0.0F)
        Gl.glRotatef(z, 0.0F, 0.0F, 1.0F)
        Gl.glCallList(KnotDisplayList)
        Gl.glFlush()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Application.DoEvents()
        ' FPSCount holds the frames drawn since the previous tick, which is a per-second rate only
        ' for a one-second timer interval.
        Text = "3D Form [" & FPSCount & " FPS]"
        FPSCount = 0
    End Sub

    Private Sub SimpleOpenGlControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleOpenGlControl1.Resize
        ResizeScene()
    End Sub
    ''' <summary>
    ''' Sets viewport and projection from the control's size; runs on each control resize and on
    ''' every pass of MainLoop.
    ''' </summary>
    Private Sub ResizeScene()
        Dim h As Integer
        Dim w As Integer = SimpleOpenGlControl1.Width
        h = SimpleOpenGlControl1.Height
        ' A zero height would make w / h below divide by zero.
        If h = 0 Then
            h = 1
        End If

        ' Reset The Current Viewport And Perspective Transformation
        Gl.glViewport(0, 0, w, h)
        Gl.glMatrixMode(Gl.GL_PROJECTION)
        Gl.glLoadIdentity()
        If Not ortho Then
            ' Example: 800 by 600 gives a near-plane half-width of 1.333 * 0.2 = 0.267 and
            ' half-height 0.2 at distance 1.
            Gl.glFrustum(-(w / h) * 0.2, (w / h) * 0.2, -0.2, 0.2, 1.0, 100.0)
        Else
            ' At the model's depth of about 3 the frustum's half-height is 0.2 * 3 = 0.6, so the
            ' ortho box of 0.6 keeps the model about the same size when switching.
            Gl.glOrtho(-(w / h) * 0.60, (w / h) * 0.60, -0.60, 0.60, 1.0, 100.0)
        End If

        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        Gl.glLoadIdentity()
        ' Events are pumped here as well, so handlers can also run while ResizeScene is called
        ' from MainLoop.
        Application.DoEvents()
        SimpleOpenGlControl1.Invalidate()

    End Sub

    Private Sub SimpleOpenGlControl1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SimpleOpenGlControl1.MouseMove
        If spin Then
            spin_xcoord = e.X - xcoord
            spin_ycoord = e.Y - ycoord
        End If
        If translate Then
            trans_xcoord = e.X - xcoord
            trans_ycoord = e.Y - ycoord
        End If
    End Sub

    Private Sub SimpleOpenGlControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SimpleOpenGlControl1.MouseDown
        If mouse_mode = 1 Then
            spin = True
            ' Example: with spin_xcoord 90 and a click at X 200, xcoord becomes 110; moving to X
            ' 210 then sets spin_xcoord to 100.
            xcoord = e.X - spin_xcoord
            ycoord = e.Y - spin_ycoord
        ElseIf mouse_mode = 2 Then
            translate = True

            ' CInt rounds the Single pan offset to whole pixels for the anchor.
            xcoord = CInt(e.X - trans_xcoord)

            ycoord = CInt(e.Y - trans_ycoord)
        End If
    End Sub


    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' What End compiles to; the End statement itself is not allowed in a class library.
        Microsoft.VisualBasic.CompilerServices.ProjectData.EndApp()

    End Sub

    Private Sub SimpleOpenGlControl1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SimpleOpenGlControl1.MouseUp
        If mouse_mode = 1 Then
            spin = False
        ElseIf mouse_mode = 2 Then
            translate = False
        End If
    End Sub


    Private Sub SimpleOpenGlControl1_MouseWheel1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SimpleOpenGlControl1.MouseWheel
        ' A wheel notch has a Delta of 120, the same step the zoom buttons use.
        zoom = e.Delta + zoom
    End Sub

    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseEnter
        ' Wheel events go to the focused control, so the GL control takes focus when the mouse
        ' enters the side panel.
        SimpleOpenGlControl1.Focus()
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The GL control fills the client area to the right of Panel1.
        SimpleOpenGlControl1.Width = Me.ClientSize.Width - Panel1.Width
        SimpleOpenGlControl1.Height = Me.ClientSize.Height
        SimpleOpenGlControl1.Location = New System.Drawing.Point(Panel1.Location.X + Panel1.Width, 0)
    End Sub


    Private Sub TaoForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing is cancelled, so this form stays open until its owner is disposed; MainLoop then
        ' ends and calls close_me.
        e.Cancel = True
    End Sub


    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The button's Tag holds the command string that Execute switches on.
        Execute(CStr(e.Button.Tag))
    End Sub

    Public Sub close_me()
        ' Mono runs the finalizers of forms still alive when the process ends, and a tool strip's
        ' text box throws there (exit code 255): the owner and the forms it owns are disposed first.
        If Owner IsNot Nothing Then Owner.Dispose()
        Microsoft.VisualBasic.CompilerServices.ProjectData.EndApp()
    End Sub

End Class
