// Stand-in: Borland's Delphi for .NET run-time library can't be had. This file holds only what
// the samples made by Delphi for .NET (004, 006, 010) name: the namespaces they use, the unit
// whose class constructor starts the run time (it has nothing to start here) and the base of the
// metaclass TWinForm1.MetaClass. It is compiled into each of those projects.
using System;

namespace Borland.Vcl
{
}

namespace Borland.Delphi.System
{
	public class Unit
	{
	}

	public class a
	{
		protected RuntimeTypeHandle FInstanceTypeHandle;
	}
}
