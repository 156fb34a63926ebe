/*
 * Starts the program: the static constructor forces the Borland runtime and Sample1 unit
 * initializers, then Main runs a Windows Forms message loop on a new TWinForm1 window until it
 * closes.
 */
using Borland.Delphi;
using Borland.Delphi.System;
using Borland.Vcl;
using Dalvafen;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Project1
{
	public class Unit
	{
		static Unit()
		{
			RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
			RuntimeHelpers.RunClassConstructor(typeof(Sample1.Unit).TypeHandle);
		}

		[STAThread]
		static public void Project1() => Application.Run(new Sample1.TWinForm1());
		[STAThread] static void Main() => Project1();
	}
}
