/*
 * Entry point: Main calls Project3, which runs TWinForm1 until that window closes.
 */
using System;
using System.Windows.Forms;

namespace Project3
{
	public class Unit
	{
		[STAThread]
		public static void Project3()
		{
			Application.Run(new global::Sample3.TWinForm1());
		}
		[STAThread] static void Main() { Project3(); }
	}
}
