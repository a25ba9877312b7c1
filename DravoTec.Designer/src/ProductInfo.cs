/*
 * Finds the product's installed files through its machine configuration. ReadMachineConfiguration
 * opens the registry key built by RegistryPath, and callers must Dispose what it returns.
 * GetSubdirectory reads "PathName" from that key and may append a folder. GetBinaryPath builds on
 * that, and GetBinaryUrl can turn the result into a file URL.
 */
using System;
using System.Windows.Forms;
using System.Globalization;
using System.ComponentModel;
using Microsoft.Win32;
using System.Web.UI.WebControls;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer 
{
	public sealed class ProductInfo 
	{
		public const string Version = "7.0";
		public const string VirtualFolder = "dravotec70";
		public const string Name = "DravoTec for .NET";

		#region Constructor

		private ProductInfo()
		{
			// don't allow any instances...
		}
		#endregion


		#region Properties
		public static string RegistryPath
		{
			// Yields "Software\Example Vendor\DravoTec for .NET\7.0".
			get { return string.Format(CultureInfo.InvariantCulture, @"Software\Example Vendor\{0}\{1}", Name, Version); }
		}

		#endregion

		#region Public Methods
		public static string GetSubdirectory(string folder)
		{
			string subdirectory = null;

			IPersistBase p = ReadMachineConfiguration(null);
			p.Serialize("PathName", ref subdirectory);
			p.Dispose();

			// With no stored path, Combine gives a relative result, so "bin" stays just "bin".
			if (subdirectory == null)
			{
				subdirectory = string.Empty;
			}

			if (folder != null)
			{
				subdirectory = System.IO.Path.Combine(subdirectory, folder);
			}

			return subdirectory;
		}

		public static IPersistBase ReadMachineConfiguration(string value)
		{
			string path = RegistryPath;

			if (value != null)
			{
				// "Sub" and "\Sub" both give "...\7.0\Sub".
				if (value[0] == '\\')
					path += value;
				else
					path += "\\" + value;
			}

			IPersistBase persist = new RegistryPersister(Registry.LocalMachine, path);

			// If the key can't be started, callers still get a persister to read from.
			if (!persist.Start(null, null, PersFlags.User))
				persist = new PersistenceSerializer(PersFlags.KeepOldValues);

			return persist;
		}
		#endregion

		#region Private Statics
		internal static string RootFolder;

		internal static string GetBinaryPath(string fileName)
		{
			string folder = RootFolder;
			// RootFolder, when set, replaces the registry lookup.
			if (folder == null)
				folder = GetSubdirectory("bin");
			return System.IO.Path.Combine(folder, fileName);
		}

		internal static string GetBinaryUrl(string fileName, bool asUrl)
		{
			string path = GetBinaryPath(fileName);
			if (asUrl)
			{
				return "file:///" + path.Replace("\\", "/");
			}
			return path;
		}

		#endregion
	}
}
