/*
 * Program entry point. Unit's static constructor runs the runtime and Sample6 unit initialisers in
 * that order, and then Main starts the message loop on a new TWinForm1.
 */
using Borland.Delphi;
using Borland.Delphi.System;
using Dalvafen.FreeShapeButton;
using Sample6;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace Project6
{
  public class Unit
  {
    static Unit()
    {
      RuntimeHelpers.RunClassConstructor(typeof (Borland.Delphi.System.Unit).TypeHandle);
      RuntimeHelpers.RunClassConstructor(typeof (Sample6.Unit).TypeHandle);
    }

    /// <summary>
    /// Blocks until the form closes. Closing it by double-clicking ends the program.
    /// </summary>
    [STAThread]
    public static void Project6() => Application.Run(new TWinForm1());
    [STAThread] static void Main() => Project6();
  }
}
