' Draws the shared collData vertex coordinates in a 500 by 500 Direct3D window as a connected line
' strip, and lets the keyboard move, zoom and rotate it. Main creates the form and calls
' InitializeGraphics, which builds the device and calls OnCreateDevice to copy collData.xyz into a
' vertex buffer. Main then loops Render and DoEvents while the form exists. collData.VerticeCount
' and its X, Y and Z arrays must be filled before InitializeGraphics, because the buffer is sized
' and filled only once. OnKeyDown rebuilds the world matrix from the position and angle fields on
' each key press.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Partial Public Class collViewer
    Inherits System.Windows.Forms.Form

    Dim k As collData
    Dim shit As collData.xyz

    ''' <summary>
    ''' These are Object, so arithmetic on them is late bound; they start as Nothing, which converts
    ''' to zero, so the first A press gives ModelX = -0.2. Xangle is used as yaw and Zangle as
    ''' pitch, in radians.
    ''' </summary>
    Private ModelX, ModelY, Zoom, Zangle, Xangle As Object

    ''' <summary>
    ''' Stays Nothing until InitializeGraphics succeeds, and Render checks for that before drawing.
    ''' </summary>
    Private device As Microsoft.DirectX.Direct3D.Device = Nothing
    Private vertexBuffer As Microsoft.DirectX.Direct3D.VertexBuffer = Nothing
    Private indexBuffer As Microsoft.DirectX.Direct3D.IndexBuffer = Nothing
    Private MoonTexture As Microsoft.DirectX.Direct3D.Texture = Nothing

    ''' <summary>
    ''' The 500 by 500 client area matches the back buffer size set in InitializeGraphics, so the
    ''' image is not stretched.
    ''' </summary>
    Public Sub New()
        ' Set the client size
        Me.ClientSize = New Size(500, 500)

        ' Set the caption
        Me.Text = ""
    End Sub

    ''' <summary>
    ''' Returns False only for a DirectXException; any other exception, such as an index past the
    ''' end of the collData arrays inside OnCreateDevice, propagates to Main.
    ''' </summary>
    Public Function InitializeGraphics() As Boolean
        Try
            ' Set up the PresentParameters
            Dim presentParams As New PresentParameters()

            presentParams.Windowed = True
            presentParams.SwapEffect = SwapEffect.Discard
            ' Present does not wait for vertical retrace, so the loop in Main redraws as fast as
            ' it can.
            presentParams.PresentationInterval = PresentInterval.Immediate
            ' A 16-bit depth buffer is created because depth testing is switched on below.
            presentParams.EnableAutoDepthStencil = True
            presentParams.AutoDepthStencilFormat = DepthFormat.D16
            presentParams.BackBufferCount = 1
            ' In windowed mode Unknown takes the current display format.
            presentParams.BackBufferFormat = Microsoft.DirectX.Direct3D.Format.Unknown
            presentParams.BackBufferHeight = 500
            presentParams.BackBufferWidth = 500

            ' The device renders into this form on adapter 0. FpuPreserve keeps the FPU in the
            ' precision .NET math expects.
            device = New Device(0, DeviceType.Hardware, Me, CreateFlags.SoftwareVertexProcessing Or CreateFlags.FpuPreserve, presentParams)

            ' Must follow the assignment above, because OnCreateDevice builds its buffer with the
            ' device field as well as with sender.
            OnCreateDevice(device, Nothing)

            ' Use texture
            device.VertexFormat = VertexFormats.Position Or VertexFormats.Texture1
            device.RenderState.Lighting = False
            device.RenderState.ZBufferEnable = True
            device.RenderState.ZBufferWriteEnable = True
            device.RenderState.FillMode = FillMode.WireFrame
            ' Skips triangles wound counterclockwise on screen; lines are never culled.
            device.RenderState.CullMode = Cull.CounterClockwise

            device.RenderState.NormalizeNormals = True

            device.RenderState.AlphaBlendEnable = True

            ' 45-degree field of view, aspect 1 for the square window, near plane 0.1, far plane
            ' 100. No view matrix is set, so the camera sits at the origin looking along +Z, and
            ' points whose transformed Z falls outside 0.1 to 100 are clipped.
            device.Transform.Projection = Matrix.PerspectiveFovLH( _
                CSng((Math.PI / 4)), 1.0F, 0.1F, 100.0F)


            MoonTexture = TextureLoader.FromFile(device, Application.StartupPath() + "\moonTexture.jpg")

            Return True
        Catch e As DirectXException
            ' Do nothing.  Fall through, and return false
            ' to indicate to the user that initialization did not succeed
            ' To debug, you could output the DirectXexception.

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Allocates the buffer in the managed pool so Direct3D keeps a system copy, then copies only
    ''' positions; texture coordinates keep their default values.
    ''' </summary>
    Public Sub OnCreateDevice(ByVal sender As Object, ByVal e As EventArgs)
        Dim dev As Device = CType(sender, Device)

        dev.BeginScene()

        ' Create a vertex buffer
        vertexBuffer = New VertexBuffer(GetType(CustomVertex.PositionTextured), collData.VerticeCount, device, Usage.WriteOnly, VertexFormats.Position Or VertexFormats.Texture1, Pool.Managed)
        ' Attempt to lock the vertex buffer. This will return an array of
        ' CustomVertex objects. 

        ' Initialize the vertices
        Dim i As Object

        ' Locking returns VerticeCount elements, and writes reach the device after Unlock.
        Dim vertices() As CustomVertex.PositionTextured = vertexBuffer.Lock(0, (New CustomVertex.PositionTextured).GetType(), LockFlags.None, collData.VerticeCount)

        For i = 0 To collData.VerticeCount - 1
            vertices(i).X = collData.xyz.X(i)
            vertices(i).Y = collData.xyz.Y(i)
            vertices(i).Z = collData.xyz.Z(i)
        Next i

        ' Unlock the vertex buffer
        vertexBuffer.Unlock()

        ' End the scene 
        device.EndScene()

        ' Update the screen, and flip to the next graphic
        device.Present()


    End Sub
    ''' <summary>
    ''' Clears colour and depth, then draws every stored vertex joined in order; collData.Indices is
    ''' not used.
    ''' </summary>
    Private Sub Render()


        ' Make sure the device is cleared before each render using
        ' clearflags.target. This kills the afterimages when moving

        If Me.device Is Nothing Then
            ' Main only calls Render after InitializeGraphics returns True, but this also covers a
            ' device that was never created.
            Return
        End If

        'start the scene 
        device.BeginScene()

        ' Clear the device with the view cleared to 0,0,0 at 1.0 of z-buffer
        device.Clear(ClearFlags.Target Or ClearFlags.ZBuffer, Color.FromArgb(0, 0, 0), 1.0F, 0)

        ' Setup our lights to make the object more noticable.    
        SetupLights()

        device.SetStreamSource(0, vertexBuffer, 0)

        device.SetTexture(0, MoonTexture)

        ' Render the primitives on screen 
        device.DrawPrimitives( _
            PrimitiveType.LineStrip, _
            0, collData.VerticeCount - 1)

        ' End the scene 
        device.EndScene()

        ' Update the screen, and flip to the next graphic
        device.Present()
    End Sub


    ''' <summary>
    ''' Left empty so the base class does not paint over the Direct3D output or raise Paint;
    ''' redrawing comes only from the loop in Main.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub


    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' Created turns False once the form closes, for example after Escape, which ends the loop.
    ''' </summary>
    Public Shared Sub Main()

        Dim frm As New collViewer()

        If Not frm.InitializeGraphics() Then
            MessageBox.Show( _
                "Could not initialize Direct3D. This tutorial will exit.")
        Else
            frm.Show()

            ' While the form is still valid, render and process messages
            Do While frm.Created
                frm.Render()
                ' Pumps window messages so OnKeyDown runs between frames.
                Application.DoEvents()
            Loop
        End If
    End Sub

    Private Sub ModelViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Sets a white material and one directional light each frame. With Lighting turned off in
    ''' InitializeGraphics, these settings only affect output if lighting is turned on; Position is
    ''' ignored for a directional light.
    ''' </summary>
    Private Sub SetupLights()

        ' Set some default material properties.
        Dim material As New Material()
        material.Ambient = Color.FromArgb(255, 255, 255, 255)
        material.Diffuse = Color.FromArgb(255, 255, 255, 255)
        material.Emissive = Color.FromArgb(255, 0, 0, 0)
        material.Specular = Color.FromArgb(255, 0, 0, 0)
        material.SpecularSharpness = 3.2F

        device.Material = material

        ' Setup a directional light.
        device.Lights(0).Type = LightType.Directional
        device.Lights(0).Diffuse = Color.FromArgb(255, 255, 255, 255)
        ' These values will be changed to match scene requirements.
        device.Lights(0).Position = New Vector3(-5, 8, -7)
        device.Lights(0).Direction = New Vector3(5, -8, 7)
        device.Lights(0).Enabled = True

        device.RenderState.Ambient = Color.White
    End Sub

    ''' <summary>
    ''' Each key changes one field by 0.2 and rebuilds World from identity. Translation is
    ''' multiplied before rotation, so the model is moved first and then rotated about the world
    ''' origin.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Me.Close()

        If e.KeyCode = Keys.A Then
            ModelX = ModelX - 0.2F
            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))

        ElseIf e.KeyCode = Keys.D Then


            ModelX = ModelX + 0.2F
            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))
        ElseIf e.KeyCode = Keys.W Then


            ModelY = ModelY - 0.2F
            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))
        ElseIf e.KeyCode = Keys.S Then


            ModelY = ModelY + 0.2F
            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))
        ElseIf e.KeyCode = Keys.Z Then


            Zoom = Zoom - 0.2F
            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))
        ElseIf e.KeyCode = Keys.X Then


            Zoom = Zoom + 0.2F
            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))
        ElseIf e.KeyCode = Keys.Space Then
            ' Space raises pitch.
            Zangle = Zangle + 0.2F

            ' Keeps the angle within one turn: after 32 presses Zangle is about 6.4, which is over
            ' 6.283, so it becomes about 0.117.
            If Zangle > 2 * Math.PI Then Zangle = Zangle - CSng(2 * Math.PI)

            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))
        ElseIf e.KeyCode = Keys.ControlKey Then
            ' Control raises yaw. Here rotation comes before translation, so the model turns about
            ' its own origin and is then moved.
            Xangle = Xangle + 0.2F

            If Xangle > 2 * Math.PI Then Xangle = Xangle - CSng(2 * Math.PI)
            device.Transform.World = Matrix.Identity
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.RotationYawPitchRoll(Xangle, Zangle, 0))
            device.Transform.World = Matrix.Multiply(device.Transform.World, Matrix.Translation(New Vector3(ModelX, ModelY, Zoom)))

        ElseIf e.KeyCode = Keys.Tab Then
            ' Switches between wireframe and solid for the next Render; fill mode changes only
            ' filled primitives, so the line strip looks the same.
            If device.RenderState.FillMode = FillMode.WireFrame Then
                device.RenderState.FillMode = FillMode.Solid
            Else
                device.RenderState.FillMode = FillMode.WireFrame
            End If

        End If
    End Sub

End Class
