using System;
using System.IO;
using System.Drawing;
using System.Reflection;
using System.Resources;
using System.Globalization;

namespace DravoTec.WinForms.CategBar
{
	/// <summary>
	/// Serves images and base64-encoded binary data from one resource set; the reader is only valid
	/// after OpenData returns true.
	/// </summary>
	internal sealed class ResourceStreamReader : IImageCache
	{
		private BinaryReader reader;
		private ResourceManager resourceManager;
		private ResourceSet resourceSet;
		private byte[] data;

		private string baseType;


		public ResourceStreamReader(string baseType, string name)
		{
			this.baseType = baseType; 
			// A null base type opens the resource file named by name directly; otherwise name is
			// appended to the base type and resolved in this assembly.
			if(this.baseType == null)
			{
				resourceSet = new ResourceSet(name);
			}
			else
			{
				resourceManager = getResourceManager(baseType+name);
				resourceSet = resourceManager.GetResourceSet(CultureInfo.InvariantCulture, true, true);
			}
		}


		/// <summary>
		/// Qualifies the name with the namespace of PaintOptions, so "X" becomes
		/// "&lt;namespace&gt;.X".
		/// </summary>
		private static string prefix(string name)
		{
			Type assemblType = typeof(PaintOptions);
			string baseName = assemblType.Namespace;
			return baseName + "." + name;
		}


		private static ResourceManager getResourceManager(string name)
		{
			return new ResourceManager(prefix(name), System.Reflection.Assembly.GetExecutingAssembly());
		}


		Bitmap IImageCache.LoadImage(string resourceName)
		{
			Bitmap bitmap;
			bitmap = (Bitmap)resourceSet.GetObject(resourceName, true);
			// Art missing from the resources: a blank placeholder.
			return bitmap ?? new Bitmap(8, 3);
		}


		/// <summary>
		/// Reads a 16-bit number from the stream opened by OpenData; calling it before OpenData
		/// dereferences a null reader.
		/// </summary>
		int IImageCache.ReadInt16()
		{
			return reader.ReadInt16();
		}


		string IImageCache.ReadString()
		{
			return reader.ReadString();
		}


		/// <summary>
		/// Loads the named string resource, decodes it from base64 and opens a reader over it;
		/// returns false when the resource is absent.
		/// </summary>
		bool IImageCache.OpenData(string resourceName)
		{
			string s = (string)resourceSet.GetObject(resourceName, true);
			if(s == null)
			{
				return false;
			}

			data = System.Convert.FromBase64String(s);

			MemoryStream m = new MemoryStream(data, false);
			reader = new BinaryReader(m);

			return true;
		}


		void IImageCache.Flush()
		{
			this.Close();
		}


		/// <summary>
		/// Closes any open reader, then releases the resource set; safe to call twice because
		/// fields are nulled.
		/// </summary>
		public void Dispose()
		{
			this.Close();
			if(resourceSet != null)
			{
				resourceSet.Dispose();
				resourceSet = null;
			}
			resourceManager = null;
		}


		private void Close()
		{
			if(reader != null)
			{
				reader.Close();
				reader = null;
			}
		}
	}
}
