Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Public Class ModelViewer
    Private k As ModelData, shit As ModelData.xyz
    ''' <summary>
    ''' Declared without a type, so these are Object and start as Nothing; arithmetic and CSng treat
    ''' Nothing as zero until the first key press changes them.
    ''' </summary>
    Dim ModelX, ModelY, Zoom, Zangle, Xangle
    Dim CameraX, CameraY, CameraZ
    ' Our global variables for this project
    Dim meshX As Mesh = Nothing   ' Our mesh object in sysmem
    Dim device As Device = Nothing ' Our rendering device
    ' Our vertex buffer
    Dim vertexBuffer() As VertexBuffer = Nothing
    Dim indexBuffer() As IndexBuffer = Nothing
    Dim MoonTexture() As Texture = Nothing

    Public Sub New()
        ' Matches the 500 by 500 back buffer set in InitializeGraphics, so frames are presented
        ' without stretching.
        Me.ClientSize = New System.Drawing.Size(500, 500)
        Me.Text = ""

    End Sub

    '*************************************************************************
    ' Name       : InitializeGraphics()
    ' Parameters : none
    ' Purpose    : We are going to initialize Direct3D in this function.
    '*************************************************************************
    Public Function InitializeGraphics() As Boolean
        Try
            ' Our presentation parameters for our device
            Dim presentParams As New PresentParameters()
            presentParams.Windowed = True
            presentParams.SwapEffect = SwapEffect.Discard
            ' Immediate presents without waiting for vertical sync, so the render loop in Main
            ' runs as fast as it can.
            presentParams.PresentationInterval = PresentInterval.Immediate
            presentParams.BackBufferCount = 1
            ' A windowed device uses the desktop's format, so the back buffer takes the current
            ' display mode of adapter 0.
            presentParams.BackBufferFormat = _
                Manager.Adapters(0).CurrentDisplayMode.Format
            presentParams.BackBufferHeight = 500
            presentParams.BackBufferWidth = 500

            ' Create our device
            device = New Device(0, DeviceType.Hardware, Me, _
                CreateFlags.SoftwareVertexProcessing Or CreateFlags.FpuPreserve, _
                presentParams)
            ' Fill the vertex and index buffers for the new device.
            OnCreateDevice(device, Nothing)

            ' Set our render state to disable the lights, since this program
            ' is not using lights.
            device.VertexFormat = VertexFormats.Position Or VertexFormats.Texture1
            device.RenderState.Lighting = False
            ' The viewer starts in wireframe; the Tab key in OnKeyDown switches between this and
            ' solid fill.
            device.RenderState.FillMode = FillMode.WireFrame
            ' Triangles whose vertices wind counter-clockwise on screen are dropped, so model
            ' winding decides which faces show.
            device.RenderState.CullMode = Cull.CounterClockwise
            device.Transform.Projection = Matrix.PerspectiveFovLH( _
                CSng(Math.PI / 4), 1.0F, 0.1F, 100.0F)

            ' Load moon texture
            ReDim MoonTexture(1)
            ' Both slots load the same file, which must sit in the application's startup folder;
            ' Render alternates between the two slots.
            MoonTexture(0) = TextureLoader.FromFile(device, Application.StartupPath + "\moonTexture.jpg")
            MoonTexture(1) = TextureLoader.FromFile(device, Application.StartupPath + "\moonTexture.jpg")
            Return True ' Success
        Catch ex As DirectXException
            Return False ' Fail
        End Try
    End Function

    Sub OnCreateDevice(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As Device = CType(sender, Device)
        d.BeginScene()
        ' Gives 21 slots, indices 0 to 20, so LODName may hold at most 21 entries before the loop
        ' below runs past the arrays.
        ReDim vertexBuffer(20)
        ReDim indexBuffer(20)
        For I As Object = 0 To ModelData.LODName.Length - 1
            ' Create a vertex buffer.  Here we are using the CustomVertex class
            ' that has a position and texture coordinates.
            ModelData.modnum = ModelData.LOD(I)(ModelData.LODCount(I) - 1)
            vertexBuffer(I) = New VertexBuffer(GetType(CustomVertex.PositionTextured), ModelData.VerticeCount(ModelData.modnum), device, Usage.WriteOnly, VertexFormats.Position, Pool.Managed)
            ' Indices are 16-bit Shorts, so every vertex index in a level must fit in a Short.
            indexBuffer(I) = New IndexBuffer(GetType(Short), ModelData.IndiceCount(ModelData.modnum), device, Usage.WriteOnly, Pool.Managed)
            ' Now let's set the data into our new vertex buffer.
            Dim LockSize As Integer() = {ModelData.VerticeCount(ModelData.modnum)}
            ' The lock returns an array holding exactly VerticeCount elements, one per vertex
            ' written below.
            Dim vertices As CustomVertex.PositionTextured() = CType(vertexBuffer(I).Lock(0, GetType(CustomVertex.PositionTextured), 0, LockSize), CustomVertex.PositionTextured())
            Dim MoonTexture As Boolean = True
            For A As Object = 0 To ModelData.VerticeCount(ModelData.modnum) - 1
                vertices(A).X = ModelData.xyz.X(ModelData.modnum)(A)
                vertices(A).Y = ModelData.xyz.Y(ModelData.modnum)(A)
                vertices(A).Z = ModelData.xyz.Z(ModelData.modnum)(A)
                vertices(A).Tu = ModelData.xyz.U(ModelData.modnum)(A)
                vertices(A).Tv = ModelData.xyz.V(ModelData.modnum)(A)

            Next
            vertexBuffer(I).Unlock()
            LockSize(0) = ModelData.IndiceCount(ModelData.modnum)
            ' NoSystemLock keeps the system lock from being held while the indices are copied.
            Dim IIIndices As Short() = CType(indexBuffer(I).Lock(0, GetType(Short), LockFlags.NoSystemLock, LockSize), Short())
            ' do the copy
            For A As Object = 0 To ModelData.IndiceCount(ModelData.modnum) - 1
                IIIndices(A) = ModelData.Indices(ModelData.modnum)(A)

            Next
            indexBuffer(I).Unlock()
        Next

        device.EndScene()
        device.Present()

    End Sub
    '*************************************************************************
    ' Name       : Render()
    ' Parameters : none
    ' Purpose    : The main rendering function.
    '*************************************************************************
    Private Sub Render()

        ' Check to see if we have a valid device
        If device Is Nothing Then
            Return
        End If

        ' Clear the backbuffer
        device.BeginScene()
        ' Only the colour target is cleared, because the device is created without a depth buffer.
        device.Clear(ClearFlags.Target, _
               Color.FromArgb(0, 0, 0, 0), 1.0F, 0)
        Dim TexCount As Object = 0
        For I As Object = 0 To ModelData.LODName.Length - 1
            ' Same selection as in OnCreateDevice, so the vertex and index counts used here belong
            ' to buffer I.
            ModelData.modnum = ModelData.LOD(I)(ModelData.LODCount(I) - 1)
            device.SetStreamSource(0, vertexBuffer(I), 0)
            device.Indices = indexBuffer(I)
            ' Slots alternate per level: levels 0, 1 and 2 get texture slots 0, 1 and 0.
            device.SetTexture(0, MoonTexture(TexCount))
            TexCount = TexCount + 1
            If TexCount > 1 Then TexCount = 0
            Dim vertices As Object = ModelData.VerticeCount(ModelData.modnum)
            device.DrawIndexedPrimitives(PrimitiveType.TriangleStrip, _
                0, 0, vertices, 0, ModelData.IndiceCount(ModelData.modnum) - 2)

        Next
        device.EndScene()
        device.Present()


    End Sub
    '*************************************************************************
    ' Name       : OnPaint()
    ' Parameters : none
    ' Purpose    : We are going to override the normal OnPaint method with our
    '         own version here.
    '*************************************************************************
    Protected Overrides Sub OnPaint( _
        ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
    '*************************************************************************
    ' Name       : OnKeyPress()
    ' Parameters : none
    ' Purpose    : We are going to create an event for when someone clicks a key.
    '*************************************************************************
    Protected Overrides Sub OnKeyPress( _
        ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub
    '*************************************************************************
    ' Name       : Main
    ' Parameters : none
    ' Purpose    : This is where our script starts running.
    '*************************************************************************
    Shared Sub Main()
        Dim f = New ModelViewer()
        ' Initialize graphics.
        If f.InitializeGraphics() = False Then
            ' We will not run the tutorial if it doesn't support this card.
            MessageBox.Show( _
                "Could not initialize Direct3D. This tutorial will exit.")
            Return
        End If

        ' Show our form and begin our main loop.
        f.Show()
        ' Loop until the form is closed
        While f.Created
            ' Rendering and DoEvents alternate, so key presses and the close request are handled
            ' between frames; closing the form clears Created and ends the loop.
            f.Render()
            Application.DoEvents()

        End While
    End Sub 'Main

    Private Sub ModelViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    '*************************************************************************
    ' Name       : SetupLights()
    ' Parameters : none
    ' Purpose    : This is where we will create our lights.
    '              (I Lifted This From The SDK)
    '*************************************************************************
    Private Sub SetupLights()

        Dim mtrl As New Material()

        mtrl.Ambient = System.Drawing.Color.FromArgb(0, 255, 255, 255)

        mtrl.Diffuse = System.Drawing.Color.FromArgb(0, 255, 255, 255)
        mtrl.SpecularSharpness = 1.2F
        device.Material = mtrl
        ' the default ambient lighting level to 50 percent white
        device.RenderState.Ambient = Color.White

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Return
        ElseIf e.KeyCode = Keys.A Then
            ModelX = ModelX - 0.2F
            ' Each key rebuilds the world transform from the stored offsets and angles rather than
            ' adjusting the previous one. Xangle is passed as yaw and Zangle as pitch.
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.D Then
            ModelX = ModelX + 0.2F
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.W Then
            ModelY = ModelY - 0.2F
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.S Then
            ModelY = ModelY + 0.2F
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.Z Then
            Zoom = Zoom - 0.2F
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.X Then
            Zoom = Zoom + 0.2F
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.Space Then
            Zangle = Zangle + 0.1F
            ' Each Space press adds 0.1 rad; once the value passes a full turn it wraps back.
            If Zangle > 2 * Math.PI Then Zangle = Zangle - CSng(2 * Math.PI)
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.ControlKey Then
            Xangle = Xangle + 0.2F
            If Xangle > 2 * Math.PI Then Xangle = Xangle - CSng(2 * Math.PI)
            device.Transform.World = Matrix.RotationYawPitchRoll(Xangle, Zangle, 0.0)
            device.Transform.World = device.Transform.World * Matrix.Translation(New Vector3(CSng(ModelX), CSng(ModelY), CSng(Zoom)))
        ElseIf e.KeyCode = Keys.Tab Then
            ' Toggles fill mode on every Tab press, starting from the wireframe set in
            ' InitializeGraphics.
            If device.RenderState.FillMode = CType(FillMode.WireFrame, FillMode) Then
                device.RenderState.FillMode = CType(FillMode.Solid, FillMode)
            Else
                device.RenderState.FillMode = CType(FillMode.WireFrame, FillMode)
            End If
        End If
    End Sub
End Class
