/*
 * Wraps another property descriptor so a property grid shows a localized display name and doubles
 * rounded to three decimals. All other members, including type, read-only state, reset,
 * serialization and setting, pass straight through to the wrapped descriptor.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace DravoTec.WinForms.Financial
{
	[ToolboxItem(false)]
	public sealed class CustomPropertyDescriptor : PropertyDescriptor
	{
		private PropertyDescriptor pd;
		internal LocalizedResources NameResolver;
		string parentName;

		internal CustomPropertyDescriptor(PropertyDescriptor descriptor, string parent, LocalizedResources resources) : base(descriptor)
		{
			this.pd = descriptor;
			this.parentName = parent;
			this.NameResolver = resources;
		}

		#region PropertyDescriptor override
		public override bool CanResetValue(object component)
		{
			return pd.CanResetValue(component);
		}

		public override Type ComponentType
		{
			get { return pd.ComponentType; }
		}

		public override string DisplayName
		{
			get
			{
				// The resource key is the parent name, a dot, then the base display name; for
				// example, parent "Axis" and property "Color" look up "Axis.Color". An empty
				// result falls back to the base name.
				string res = NameResolver.GetString (parentName + '.' + base.DisplayName);
				return (res.Length <= 0 ? base.DisplayName : res);
			}
		}

		public override string Description
		{
			get
			{
				return base.Description;
			}
		}

		public override Object GetValue(object component)
		{
			// Only doubles are rounded, with Math.Round's default to-even midpoint rule, so
			// 1.23456 reads as 1.235. SetValue stores whatever it is given, unrounded.
			if (pd.PropertyType == typeof(double))
			{
				double value = (double) pd.GetValue(component);
				return Math.Round(value, 3);
			}
			return pd.GetValue(component);
		}

		public override bool IsReadOnly
		{
			get { return pd.IsReadOnly; }
		}

		public override string Name
		{
			get { return pd.Name; }
		}

		public override Type PropertyType
		{
			get { return pd.PropertyType; }
		}

		public override void ResetValue(object component)
		{
			pd.ResetValue(component);
		}

		public override bool ShouldSerializeValue(object component)
		{
			return pd.ShouldSerializeValue(component);
		}

		public override void SetValue(object component, object value)
		{
			pd.SetValue(component, value);
		}
		#endregion
	}
}
