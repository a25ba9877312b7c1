using System;

namespace DravoTec.Designer
{
	/// <summary>
	/// Specifies that a collection property is not to be documented.
	/// </summary>
	[AttributeUsage(AttributeTargets.Property)]
	public sealed class NoDocCollectionAttribute : Attribute
	{
		public NoDocCollectionAttribute()
		{
		}
	}
}
