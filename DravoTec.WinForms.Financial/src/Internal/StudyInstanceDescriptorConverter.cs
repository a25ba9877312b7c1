/*
 * Type converter that lets the designer emit Study objects as a parameterless constructor call.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Globalization;
using System.Reflection;

namespace DravoTec.WinForms.Financial.Internal
{
	public class StudyInstanceDescriptorConverter : ExpandableObjectConverter
	{
		#region overrides

		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
		{
			if (destinationType == typeof(InstanceDescriptor))
			{
				return true;
			}

			return base.CanConvertTo(context, destinationType);
		}

		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
		{
			if (destinationType == typeof(InstanceDescriptor))
			{
				if (value is Study)
				{
					Study study = (Study)value;
				
					// Only studies whose type resolves to a known analytical study get a
					// descriptor, others yield null, and non-Study values go to the base
					// converter.
					if (StudiesList.LoadStudyType(study).StudyType != AnalyticalStudy.Unknown)
					{
						ConstructorInfo ctor = value.GetType().GetConstructor(new Type[]{});				
						// isComplete is false, so the designer also writes the study's remaining
						// properties after the constructor call.
						return new InstanceDescriptor(ctor, new object[]{}, false);
					}

					return null;
				}
			}

			return base.ConvertTo(context, culture, value, destinationType);
		}
		#endregion
	} // StudyInstanceDescriptorConverter
}
