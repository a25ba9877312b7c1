/*
 * Reads saved designer settings from a registry subtree, treating subkeys as elements and key
 * values as properties. The constructor opens the starting key. EncodeObject moves into a named
 * subkey and hands back the parent key, and ReleaseObject closes the child and returns to that
 * parent, so the two calls must be paired. FlushElements closes whichever key is current once the
 * base has finished.
 */
using Microsoft.Win32;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer
{
	internal sealed class RegistryPersister: ElementPersistenceBase
	{
		RegistryKey registryKey;

		public RegistryPersister(RegistryKey hcu, string path)
		{
			// OpenSubKey returns null when the path is absent. Start then refuses to start.
			registryKey = hcu.OpenSubKey(path);
		}

		/// <summary>
		/// Elements are found by subkey name alone, so the name itself is the handle that
		/// EncodeObject later opens.
		/// </summary>
		protected override object DecodeObject(string name)
		{
			return name;
		}

		protected override string ReadValue(string name)
		{
			object v = registryKey.GetValue(name);

			if (v == null)
				return null;

			return v.ToString();
		}

		protected override object EncodeObject(object newCurrent)
		{
			// A missing subkey returns null without moving, so the current key stays unchanged.
			RegistryKey k = registryKey.OpenSubKey((string)newCurrent);

			if (k == null)
				return null;

			RegistryKey old = registryKey;

			registryKey = k;

			return old;
		}

		protected override void ReleaseObject(object newCurrentImp)
		{
			// The child key opened by EncodeObject is closed before the parent key passed in
			// becomes current again.
			registryKey.Close();
			
			registryKey = (RegistryKey)newCurrentImp;
		}

		protected override string GetItemName(object impObject)
		{
			return (string)impObject;
		}

		protected override string GetAttribute(string name)
		{
			return ReadValue(name);
		}

		protected override System.Collections.IEnumerable EnumerateChildren()
		{
			// Child elements are the subkey names, and each is later opened by EncodeObject.
			return registryKey.GetSubKeyNames();
		}

		protected override void FinishItem(object impObject)
		{
			RegistryKey key = impObject as RegistryKey;

			if (key != null)
				key.Close();
		}

		public override void FlushElements()
		{
			base.FlushElements ();
			
			registryKey.Close();
		}

		
		public override bool Start(object obj, string name, PersFlags flags)
		{
			if (registryKey == null)
				return false;

			return base.Start(obj, name, flags);
		}
	}
} 
