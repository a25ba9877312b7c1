using System;

namespace DravoTec.WinForms.DataProviders
{
	/// <summary>
	/// A column of the crosstab data that CrosstabDataProvider.GetItemProperties hands to the chart:
	/// it reads the record that CrosstabDataProvider.Current has just worked out (series and point
	/// index, value, from-value and row heading); a null value reads as DBNull.
	/// </summary>
	internal class PropertyDescriptorImpl : DravoTec.WinForms.PropertyDescriptorImpl
	{
		public PropertyDescriptorImpl(string name, Type type) : base(name, type)
		{
		}

		public override object GetValue(object component)
		{
			CrosstabDataProvider provider = component as CrosstabDataProvider;
			if (provider == null)
				return base.GetValue(component);
			switch (Name)
			{
				case "Series":
					return provider.seriesIndex;
				case "Point":
					return provider.pointIndex;
				case "Value":
					return provider.isNullValue ? DBNull.Value : (object)provider.currentValue;
				case "FromValue":
					return provider.isNullFromValue ? DBNull.Value : (object)provider.currentFromValue;
				default:
					return provider.currentPointKey;
			}
		}
	}
}
