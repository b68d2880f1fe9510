/*
 * Hands out one MyApplication object through MyProject.Application; the static field is built
 * once, before first use, so every read of the property returns that same instance.
 */
namespace GARTETRA.My
{
    // The part of Visual Basic's generated My.MyProject module that Settings.Designer.cs calls.
    [global::Microsoft.VisualBasic.HideModuleName()]
    [global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
    internal sealed class MyProject
    {
        private static readonly MyApplication m_AppObjectProvider = new MyApplication();

        internal static MyApplication Application
        {
            get { return m_AppObjectProvider; }
        }
    }

    internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {
    }
}
