/*
 * The static constructor calls the empty Sample3 method the first time Unit is used.
 */
namespace Sample3
{
	public class Unit
	{
		static Unit()
		{
			Sample3();
		}
		public static void Sample3()
		{
		}
	}
}
