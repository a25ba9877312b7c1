using System;
using Microsoft.Win32;

namespace DravoTec.Designer.Tests
{
	/// <summary>
	/// The product's machine key (ProductInfo.RegistryPath) for one test: made on demand and
	/// removed afterwards when the test made it.
	/// </summary>
	sealed class ProductKey : IDisposable
	{
		const string VendorPath = @"Software\Example Vendor";
		readonly bool existed;
		public readonly RegistryKey Key;

		public ProductKey()
		{
			using (RegistryKey vendor = Registry.LocalMachine.OpenSubKey(VendorPath))
				existed = vendor != null;
			Key = Registry.LocalMachine.CreateSubKey(ProductInfo.RegistryPath);
		}

		public void Dispose()
		{
			Key.Close();
			if (!existed)
				Registry.LocalMachine.DeleteSubKeyTree(VendorPath);
		}
	}
}
