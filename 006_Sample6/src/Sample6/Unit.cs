/*
 * Unit initialisation: the static constructor first initialises the runtime unit, then calls the
 * empty Sample6 hook once.
 */
using Borland.Delphi;
using Borland.Delphi.System;
using Dalvafen.FreeShapeButton;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace Sample6
{
  public class Unit
  {
    static Unit()
    {
      RuntimeHelpers.RunClassConstructor(typeof (Borland.Delphi.System.Unit).TypeHandle);
      Unit.Sample6();
    }

    public static void Sample6()
    {
    }
  }
}
