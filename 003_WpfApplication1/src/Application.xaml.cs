/*
 * Declares the WPF application class, whose Info property wraps the executing assembly's metadata
 * in a Visual Basic AssemblyInfo.
 */
namespace WpfApplication1
{

    /// <summary>
    /// Interaction logic for Application.xaml
    /// </summary>
    public partial class Application : System.Windows.Application
    {
        internal Microsoft.VisualBasic.ApplicationServices.AssemblyInfo Info
        {
            [System.Diagnostics.DebuggerHidden]
            get
            {
                // A new AssemblyInfo is built on every read rather than cached.
                return new Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(System.Reflection.Assembly.GetExecutingAssembly());
            }
        }
    }
}
