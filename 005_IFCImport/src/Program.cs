using System;
using System.Windows.Forms;
using Dolmen;

namespace IFCImport
{
  internal static class Program
  {
    [STAThread]
    static void Main(string[] args)
    {
      // args[0] is required. Without an argument this throws before any window opens.
      if (!DolmenApp.IniApp(args[0])) return;
      // Numbers of the IFC and structure files are read and written with a decimal point.
      System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture;
      Application.EnableVisualStyles();
      Application.SetCompatibleTextRenderingDefault(false);
      Application.Run(new ImportForm());
    }
  }
}
