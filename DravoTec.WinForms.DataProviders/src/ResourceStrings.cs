namespace DravoTec.WinForms.DataProviders
{
	/// <summary>
	/// The part's resource-string accessor. Its resources are not in the sources, so it answers
	/// the key it is given.
	/// </summary>
	internal static class ResourceStrings
	{
		internal static string GetString(string key)
		{
			return key;
		}
	}
}
