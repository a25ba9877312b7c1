using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Reflection;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;
using Microsoft.Win32;
using Xunit;

namespace DravoTec.Designer.Tests
{
	public class ExtensionManagerTests
	{
		/// <summary>Resolves the extension assemblies it is given, by simple name.</summary>
		sealed class Resolver : ITypeResolutionService
		{
			readonly Dictionary<string, Assembly> assemblies = new Dictionary<string, Assembly>(StringComparer.OrdinalIgnoreCase);
			public Resolver(string name, Assembly assembly) { assemblies[name] = assembly; }
			public Assembly GetAssembly(AssemblyName name) { return GetAssembly(name, false); }
			public Assembly GetAssembly(AssemblyName name, bool throwOnError)
			{
				Assembly assembly;
				assemblies.TryGetValue(name.Name, out assembly);
				return assembly;
			}
			public string GetPathOfAssembly(AssemblyName name) { return null; }
			public Type GetType(string name) { return null; }
			public Type GetType(string name, bool throwOnError) { return null; }
			public Type GetType(string name, bool throwOnError, bool ignoreCase) { return null; }
			public void ReferenceAssembly(AssemblyName name) { }
		}

		static void AddExtension(RegistryKey extensions, string name, string platform, bool use)
		{
			using (RegistryKey key = extensions.CreateSubKey(name))
			{
				key.SetValue("Description", name + " extension");
				key.SetValue("ClassName", name + "." + name);
				key.SetValue("Use", use.ToString());
				if (platform != null)
					key.SetValue("Platform", platform);
			}
		}

		[Fact]
		public void ListsTheExtensionsOfThePlatformFromTheRegistry()
		{
			using (ProductKey product = new ProductKey())
			{
				using (RegistryKey extensions = product.Key.CreateSubKey("Extensions"))
				{
					extensions.SetValue("ShowUI", "True");
					extensions.SetValue("CheckForNew", "False");
					AddExtension(extensions, "Annotation", null, false);
					AddExtension(extensions, "Financial", "WinForms", true);
					AddExtension(extensions, "Gauges", "WebForms", true);
				}
				List<string> listed = new List<string>();
				Timer timer = new Timer();
				timer.Interval = 200;
				timer.Tick += delegate
				{
					// The Extension Manager is read and closed with OK; any other dialog is closed.
					if (Application.OpenForms.Count == 0)
						return;
					Form form = Application.OpenForms[Application.OpenForms.Count - 1];
					if (form is ExtensionManager)
						foreach (Control control in form.Controls)
							if (control is ListBox)
								foreach (object item in ((ListBox)control).Items)
									listed.Add(item.ToString());
					form.DialogResult = DialogResult.OK;
				};
				timer.Start();

				IComponent[] added = ExtensionManager.Launch(new Resolver("DravoTec.WinForms.Financial", typeof(IPersistBase).Assembly),
					null, typeof(IPersistBase), true);

				// Mono's registry gives subkey names in lower case.
				Assert.Equal(new[] { "Annotation", "Financial" }, listed, StringComparer.OrdinalIgnoreCase);
				Assert.Empty(added);
				using (RegistryKey financial = product.Key.OpenSubKey(@"Extensions\Financial"))
					Assert.Equal("True", financial.GetValue("Use"));

				// With every extension for the other platform, the list is shown empty.
				using (RegistryKey extensions = product.Key.OpenSubKey("Extensions", true))
				{
					AddExtension(extensions, "Annotation", "WebForms", false);
					AddExtension(extensions, "Financial", "WebForms", true);
				}
				listed.Clear();
				added = ExtensionManager.Launch(new Resolver("x", null), null, typeof(IPersistBase), true);
				timer.Dispose();

				Assert.Empty(listed);
				Assert.Empty(added);
			}
		}

		[Fact]
		public void ANewChartShowsNothingWhenTheUserTurnedTheListOff()
		{
			using (ProductKey product = new ProductKey())
			{
				using (RegistryKey extensions = product.Key.CreateSubKey("Extensions"))
				{
					extensions.SetValue("ShowUI", "False");
					AddExtension(extensions, "Annotation", null, true);
				}

				Assert.Null(ExtensionManager.Launch(new Resolver("x", null), null, typeof(IPersistBase), true));
			}
		}
	}
}
