/*
 * Static constructors run the Delphi system unit's initialization, then Sample5's, before Main
 * starts a TWinForm1 message loop.
 */
using Dalvafen.FreeShapeButton;
using System.Windows.Forms;
using System;
using System.Runtime.CompilerServices;
namespace Sample5
{
	public class Unit
	{
		static Unit()
		{
			RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
			Sample5();
		}

		public static void Sample5()
		{
		}
	}
	
	
}

namespace Project5
{
	public class Unit
	{
		static Unit()
		{
			RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
			// Runs Sample5's static constructor, which itself initializes the Delphi system unit
			// first.
			RuntimeHelpers.RunClassConstructor(typeof(Sample5.Unit).TypeHandle);
		}

		[STAThreadAttribute()]
		public static void Project5()
		{
			// Blocks until the form closes.
			Application.Run(new Sample5.TWinForm1());
		}
		[STAThread] static void Main() { Project5(); }
	}
	
	
}
