/*
 * Loads localized strings, bitmaps and cursors from the executing assembly, with resource base
 * names prefixed by the DravoTec.WinForms.Financial namespace. SetCulture installs a culture that
 * overrides the thread's culture and UI culture. The StringTable set is resolved on the first
 * GetString call and then kept until Dispose, so a later SetCulture does not reload it.
 */
using System.Globalization;
using System.Reflection;
using System.Resources;
using System.Windows.Forms;
using System.Drawing;

using System;

namespace DravoTec.WinForms.Financial
{
	internal class LocalizedResources : IDisposable
	{
		/// <summary>
		/// Culture override; null means the thread's current cultures are used.
		/// </summary>
		private CultureInfo m_ci;
		/// <summary>
		/// Cached string table; it stays null while no table can be loaded, so every GetString call
		/// tries again.
		/// </summary>
		private ResourceSet m_resourceSet;

		public LocalizedResources()
		{
			m_ci = null;
			m_resourceSet = null;
		}
		private CultureInfo GetUICulture()
		{
			if (m_ci == null)
			{
				return CultureInfo.CurrentUICulture;
			}
			else
			{
				return this.m_ci;
			}
		}
		internal static string GetResourceName(string strResourceName)
		{
			return "DravoTec.WinForms.Financial" + "." + strResourceName;
		}
		/// <summary>
		/// The type goes to ResourceManager as its usingResourceSet argument; GetResourceSet passes
		/// null here.
		/// </summary>
		internal static ResourceManager CreateResourceManager(string strResourceName, 
			Type type, Assembly assembly)
		{
			return new ResourceManager(
				GetResourceName(strResourceName), 
				assembly, 
				type);
		}
		internal ResourceSet LoadResourceSet(string strResourceName, Type type, Assembly assembly)
		{
			ResourceManager rm = CreateResourceManager(strResourceName, type, assembly);
			// Both flags let the manager create the set and fall back to parent cultures. A set
			// missing from the assembly gives null.
			try { return rm.GetResourceSet(this.GetUICulture(), true, true); }
			catch (MissingManifestResourceException) { return null; }
		}
		internal ResourceSet GetResourceSet(string strResourceName, Type type)
		{
			return LoadResourceSet(strResourceName, type, Assembly.GetExecutingAssembly());
		}
		private void CreateStringTable()
		{
			if (m_resourceSet == null) 
			{
				m_resourceSet = GetResourceSet("StringTable", null);
			}
		}
		internal Bitmap GetBitmap(string resourceName)
		{
			return new Bitmap(this.GetType(), resourceName);
		}
		/// <summary>
		/// Returns the localized text, the name itself when no string table loads, or an empty
		/// string when the table lacks the name; the do/while(false) only gives the found case a
		/// break target.
		/// </summary>
		internal string GetString(string name)
		{
			string sReturn = null;

			do
			{
				if (m_resourceSet == null)
				{
					CreateStringTable();
				}
				// Without a string table the name itself is the answer.
				if (m_resourceSet == null) return name;

				sReturn = m_resourceSet.GetString(name);
				if (sReturn != null) break;

				return string.Empty;
			} while (false);

			return sReturn;
		}
		internal Cursor GetCursor(string resourceName)
		{
			return new Cursor(this.GetType(), resourceName);
		}
		// Accessors
		public CultureInfo GetCulture()
		{
			// Falls back to CurrentCulture, while resource lookup in GetUICulture falls back to
			// CurrentUICulture.
			if (m_ci == null)
			{
				return CultureInfo.CurrentCulture;
			}
			else
			{
				return this.m_ci;
			}
		}
		public void SetCulture(CultureInfo ci)
		{
			this.m_ci = ci;
		}
		void IDisposable.Dispose()
		{
			if (m_resourceSet != null) m_resourceSet.Dispose();
		}
	}
}
