// Stand-in for Managed DirectX 1.1 (Microsoft.DirectX, Microsoft.DirectX.Direct3D and
// Microsoft.DirectX.Direct3DX), a Windows-only Direct3D 9 renderer that cannot be had here.
// It holds only the members 005_h2x's ModelViewer and collViewer use, so their code runs:
// devices and buffers keep no state beyond what is handed back, and nothing is drawn.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.DirectX
{
    public class DirectXException : Exception { }

    public struct Vector3
    {
        public float X, Y, Z;
        public Vector3(float x, float y, float z) { X = x; Y = y; Z = z; }
    }

    /// <summary>Holds no values: nothing is drawn, so transforms are only passed along.</summary>
    public struct Matrix
    {
        /// <summary>
        /// Identity is all zeros here, unlike Managed DirectX, whose identity matrix has ones on
        /// the diagonal.
        /// </summary>
        public static Matrix Identity => new Matrix();
        public static Matrix RotationYawPitchRoll(float yaw, float pitch, float roll) => new Matrix();
        public static Matrix Translation(Vector3 v) => new Matrix();
        public static Matrix Multiply(Matrix left, Matrix right) => new Matrix();
        public static Matrix PerspectiveFovLH(float fieldOfViewY, float aspectRatio, float znearPlane, float zfarPlane) => new Matrix();
        public static Matrix operator *(Matrix left, Matrix right) => new Matrix();
    }
}

namespace Microsoft.DirectX.Direct3D
{
    public enum DeviceType { Hardware = 1 }
    [Flags] public enum CreateFlags { FpuPreserve = 2, SoftwareVertexProcessing = 32 }
    public enum SwapEffect { Discard = 1 }
    public enum PresentInterval { Immediate = -2147483648 }
    public enum DepthFormat { D16 = 80 }
    public enum Format { Unknown = 0 }
    [Flags] public enum VertexFormats { Position = 2, Texture1 = 256 }
    public enum FillMode { WireFrame = 2, Solid = 3 }
    public enum Cull { CounterClockwise = 3 }
    [Flags] public enum Usage { WriteOnly = 8 }
    public enum Pool { Managed = 1 }
    [Flags] public enum LockFlags { None = 0, NoSystemLock = 2048 }
    [Flags] public enum ClearFlags { Target = 1, ZBuffer = 2 }
    public enum PrimitiveType { LineStrip = 3, TriangleStrip = 5 }
    public enum LightType { Directional = 3 }

    public class PresentParameters
    {
        public bool Windowed, EnableAutoDepthStencil;
        public SwapEffect SwapEffect;
        public PresentInterval PresentationInterval;
        public DepthFormat AutoDepthStencilFormat;
        public int BackBufferCount, BackBufferHeight, BackBufferWidth;
        public Format BackBufferFormat;
    }

    public struct DisplayMode { public Format Format; }
    public class AdapterInformation { public DisplayMode CurrentDisplayMode; }
    /// <summary>
    /// Any index gives a new entry whose display format is Unknown, while Managed DirectX reports
    /// the adapter's current desktop format.
    /// </summary>
    public class AdapterListCollection { public AdapterInformation this[int index] => new AdapterInformation(); }
    public static class Manager { public static AdapterListCollection Adapters { get; } = new AdapterListCollection(); }

    public struct Material
    {
        public Color Ambient, Diffuse, Emissive, Specular;
        public float SpecularSharpness;
    }

    public class Light
    {
        public LightType Type;
        public Color Diffuse;
        public Vector3 Position, Direction;
        public bool Enabled;
    }

    public class LightsCollection
    {
        private readonly Light[] lights = new Light[8];
        public Light this[int index] => lights[index] ?? (lights[index] = new Light());
    }

    public class RenderStateManager
    {
        public bool Lighting, ZBufferEnable, ZBufferWriteEnable, NormalizeNormals, AlphaBlendEnable;
        public FillMode FillMode;
        public Cull CullMode;
        public Color Ambient;
    }

    public class Transforms { public Matrix Projection, World; }

    public class CustomVertex
    {
        public struct PositionTextured { public float X, Y, Z, Tu, Tv; }
    }

    public class Texture { }
    public class Mesh { }

    public static class TextureLoader
    {
        /// <summary>The file is not read: the stand-in draws nothing.</summary>
        public static Texture FromFile(Device device, string srcFile) => new Texture();
    }

    /// <summary>Lock hands back a fresh array of the buffer's element type and size.</summary>
    public class VertexBuffer
    {
        private readonly int count;
        public VertexBuffer(Type typeVertexType, int numVerts, Device device, Usage usage, VertexFormats vertexFormat, Pool pool) { count = numVerts; }
        public Array Lock(int offsetToLock, Type typeLock, LockFlags flags, params int[] ranks) => Array.CreateInstance(typeLock, ranks.Length > 0 ? ranks[0] : count);
        public void Unlock() { }
    }

    public class IndexBuffer
    {
        private readonly int count;
        public IndexBuffer(Type typeIndexType, int numberIndices, Device device, Usage usage, Pool pool) { count = numberIndices; }
        public Array Lock(int offsetToLock, Type typeLock, LockFlags flags, params int[] ranks) => Array.CreateInstance(typeLock, ranks.Length > 0 ? ranks[0] : count);
        public void Unlock() { }
    }

    public class Device
    {
        /// <summary>
        /// No device is made and every argument is ignored, so this cannot fail, while Managed
        /// DirectX creates a Direct3D device for the window and throws when it cannot.
        /// </summary>
        public Device(int adapter, DeviceType deviceType, Control renderWindow, CreateFlags behaviorFlags, params PresentParameters[] presentationParameters) { }
        public VertexFormats VertexFormat { get; set; }
        public RenderStateManager RenderState { get; } = new RenderStateManager();
        public Transforms Transform { get; } = new Transforms();
        public LightsCollection Lights { get; } = new LightsCollection();
        public Material Material { get; set; }
        public IndexBuffer Indices { get; set; }
        public void BeginScene() { }
        public void EndScene() { }
        public void Present() { }
        public void Clear(ClearFlags flags, Color color, float zdepth, int stencil) { }
        public void SetStreamSource(int streamNumber, VertexBuffer streamData, int offsetInBytes) { }
        public void SetTexture(int stage, Texture texture) { }
        public void DrawPrimitives(PrimitiveType primitiveType, int startVertex, int primitiveCount) { }
        public void DrawIndexedPrimitives(PrimitiveType primitiveType, int baseVertex, int minVertexIndex, int numVertices, int startIndex, int primCount) { }
    }
}
