/*
 * Helpers used by the designer for text, reflection and property rewriting. RefreshChartComponents
 * points components at a chart by setting their properties through reflection, and wraps each
 * change in change-service notifications. BuildAssemblyQuery combines ExtractField and
 * GetFileVersionString into a query string. The ReplaceProperty overloads each pass down to
 * ReplacePropertyDescriptor, which rebuilds one entry in a property dictionary. The Get and Invoke
 * helpers do late-bound calls and turn any failure into a null result.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Diagnostics;
using System.Reflection;
using System.Text;
using System.Web.UI;
using System.Windows.Forms;

namespace DravoTec.Designer
{
	internal struct DesignerUtilities 
	{
		/// <summary>
		/// Same value as double.MaxValue.
		/// </summary>
		internal const double MaxDoubleValue = 1.7976931348623157E+308;
		
		static internal string ExtractField(string text, string start, char end)
		{
			int startIndex = 0;
			if (start != null)
			{
				startIndex = text.IndexOf(start);
				if (startIndex == -1)
				{
					return string.Empty;
				}
				startIndex += start.Length;
			}

			int endIndex = text.IndexOf(end, startIndex);
			if (endIndex == -1)
			{
				return text.Substring(startIndex);
			}
			else
			{
				return text.Substring(startIndex, endIndex - startIndex);
			}
		}
		/// <summary>
		/// For each component, sets its Chart property to _chart. If the component has no such
		/// property and _chart is a web control, it sets ChartId to the control's ID instead.
		/// Components with neither property are left as they are.
		/// </summary>
		static internal void RefreshChartComponents(IComponent[] _List, object _chart)
		{
			foreach (IComponent comp in _List)
			{
				IComponentChangeService componentChangeService = null;
				// Components without a site get no change notifications, but they are still
				// assigned and refreshed.
				if (comp.Site != null)
				{
					componentChangeService = (IComponentChangeService)comp.Site.GetService(typeof(IComponentChangeService));
				}
				if (componentChangeService != null)
				{
					componentChangeService.OnComponentChanging(comp, null);
				}

				try
				{
					comp.GetType().InvokeMember("Chart", BindingFlags.SetProperty, null, comp, new object[] { _chart });
				}
				catch (MissingMethodException)
				{
					if (_chart is System.Web.UI.Control)
					{
						try
						{
							comp.GetType().InvokeMember("ChartId", BindingFlags.SetProperty, null, comp, new object[] { (_chart as System.Web.UI.Control).ID});
						}
						catch (MissingMethodException)
						{
						}
					}
				}
				if (componentChangeService != null)
				{
					componentChangeService.OnComponentChanged(comp, null, null, null);
				}
				// Drops cached descriptor data so property views pick up the new value.
				TypeDescriptor.Refresh(comp);
			}
		}
		/// <summary>
		/// Reads the file version of the binary that ProductInfo.GetBinaryPath returns, plus
		/// ".dll", as "major.minor.build.private". Any failure yields an empty string.
		/// </summary>
		internal static string GetFileVersionString(Assembly _asm, string _name)
		{
			try
			{
				string file = ProductInfo.GetBinaryPath(_name);
				file += ".dll";
				FileVersionInfo fvi = FileVersionInfo.GetVersionInfo(file);
				return String.Format("{0}.{1}.{2}.{3}", fvi.FileMajorPart, fvi.FileMinorPart, fvi.FileBuildPart, fvi.FilePrivatePart);
			}
			catch
			{
				return "";
			}
		}
		internal static string BuildAssemblyQuery(object _obj)
		{
			Assembly asm;
			if (_obj == null)
			{
				asm = Assembly.GetExecutingAssembly();
			}
			else
			{
				asm = _obj.GetType().Assembly;
			}

			StringBuilder result = new StringBuilder();

			string assemblyFullName = asm.FullName;
			string assemblyName = DesignerUtilities.ExtractField(assemblyFullName, null, ',');

			result.Append("Assembly=");
			result.Append(assemblyName);
			result.Append("&AssemblyVersion=");
			result.Append(DesignerUtilities.ExtractField(assemblyFullName, "Version=", ','));
			result.Append("&Version=");
			result.Append(DesignerUtilities.GetFileVersionString(asm, assemblyName));
			return result.ToString();
		}
		internal static void OpenInBrowser(string _url)
		{
			WebBrowser browser = new WebBrowser();
			browser.Navigate(_url, true);
		}
		public static void ReplaceProperty(string name, object component, IDictionary dictionary)
		{
			ReplacePropertyNamed(name, component, dictionary, null, PropertyCopyOptions.RemoveOriginal);
		}
		/// <summary>
		/// When newName is null, ReplacePropertyDescriptor writes back under the same key, so the
		/// entry is overwritten in place.
		/// </summary>
		public static void ReplacePropertyNamed(string name, object component, IDictionary dictionary, string newName, PropertyCopyOptions options)
		{
			ReplacePropertyDescriptor(name, component, dictionary, newName, options, null);
		}
		/// <summary>
		/// Rebuilds the descriptor under newName, or under name when newName is null. The extra
		/// attributes are used only with KeepDescriptorAttributes, and they are appended after the
		/// descriptor's own.
		/// </summary>
		public static void ReplacePropertyDescriptor(string name, object component, IDictionary dictionary, string newName, PropertyCopyOptions options, Attribute[] extraAttributes)
		{
			// The dictionary must already hold a PropertyDescriptor under name. The attribute
			// branch reads from it.
			PropertyDescriptor descriptor = (PropertyDescriptor)dictionary[name];
			Type t = component.GetType();

			if (newName == null)
			{
				newName = name;
			}
			// The property is looked up as a public property of the component's runtime type under
			// the new name. Its type becomes the new descriptor's type.
			PropertyInfo prop = t.GetProperty(newName);

			Attribute[] all;
			if ((options & PropertyCopyOptions.KeepDescriptorAttributes) != 0)
			{
				int i = 0;
				if (extraAttributes != null)
				{
					i = extraAttributes.Length;
				}

				System.ComponentModel.AttributeCollection attrs = descriptor.Attributes;
				int index = attrs.Count;
				all = new Attribute[index + i];
				attrs.CopyTo(all, 0);

				if (i != 0)
				{
					extraAttributes.CopyTo(all, index);
				}
			}
			else
			{
				// Without KeepDescriptorAttributes, only attributes declared directly on the
				// property are used, and extraAttributes is ignored.
				object[] declaredAttributes = prop.GetCustomAttributes(false);
				all = new Attribute[declaredAttributes.Length];
				declaredAttributes.CopyTo(all, 0);
			}

			// Only the first BrowsableAttribute is replaced with Browsable(true). If none is
			// present, nothing is added.
			if ((options & PropertyCopyOptions.MakeBrowsable) != 0)
			{
				for (int i = 0; i < all.Length; i++)
				{
					BrowsableAttribute attr = all[i] as BrowsableAttribute;
					if (attr != null)
					{
						all[i] = new BrowsableAttribute(true);
						break;
					}
				}
			}

			descriptor = TypeDescriptor.CreateProperty(component.GetType(), newName, prop.PropertyType, all);

			// When renaming, the new key is added, and the old entry is removed only with
			// RemoveOriginal.
			if (newName != name)
			{
				if ((options & PropertyCopyOptions.RemoveOriginal) != 0)
				{
					dictionary.Remove(name);
				}
				dictionary[newName] = descriptor;
			}
			else
			{
				dictionary[name] = descriptor;
			}
		}
		/// <summary>
		/// GetProperty finds only public properties, but the getter may be non-public. A missing
		/// property, a missing getter, or a throwing getter all return null, the same as a real
		/// null value.
		/// </summary>
		public static object GetPropertyValue(object obj, string name)
		{
			try
			{
				Type t = obj.GetType();
				PropertyInfo info = t.GetProperty(name);
				MethodInfo mi = info.GetGetMethod(true);
				return mi.Invoke(obj, new object[0]);
			}
			catch
			{
				return null;
			}
		}
		/// <summary>
		/// Finds the interface by name, ignoring case, and invokes its public method on obj. This
		/// also reaches explicit implementations. Any failure, including a missing interface,
		/// returns null.
		/// </summary>
		public static object InvokeInterfaceMethod(object obj, string Type, string name, object[] Params)
		{
			object retVal;
			try
			{
				Type t = obj.GetType();
				Type interfaceType = t.GetInterface(Type, true);
				MethodInfo mi = interfaceType.GetMethod(name);
				if (mi != null)
				{
					retVal = mi.Invoke(obj, Params);
				}
				else
				{
					retVal = null;
				}
			}
			catch
			{
				retVal = null;
			}
			return retVal;
		}
		/// <summary>
		/// GetMethod throws on overloaded names. That exception is caught here, so such calls
		/// return null, as do missing methods and failing calls.
		/// </summary>
		public static object InvokeMethod(object obj, string name, object[] Params)
		{
			object retVal;
			try
			{
				Type t = obj.GetType();
				MethodInfo mi = t.GetMethod(name);
				if (mi != null)
				{
					retVal = mi.Invoke(obj, Params);
				}
				else
				{
					retVal = null;
				}
			}
			catch
			{
				retVal = null;
			}
			return retVal;
		}

	}
}
