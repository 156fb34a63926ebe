/*
 * Unit initialization: the static constructor runs the Borland runtime unit's initializer first,
 * then calls the empty Sample1 body.
 */
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Borland.Delphi;
using Borland.Vcl;

namespace Sample1
{
	public class Unit
	{
		static Unit()
		{
			RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
			Sample1();
		}

		public static void Sample1()
		{
		}
	}
}
