namespace Dolmen
{
	/// <summary>
	/// Environment of the programs: the root folder they read their settings from (custom\...).
	/// </summary>
	public static class DolmenApp
	{
		public static string diroot;

		public static bool IniApp(string root)
		{
			diroot = root;
			return true;
		}
	}
}
