/*
 * Disposable contract for loading bitmaps by key and reading integers and strings from keyed data.
 */
using System;
using System.Drawing;

namespace DravoTec.WinForms.CategBar
{
	internal interface IImageCache : IDisposable
	{
		Bitmap LoadImage(string key);

		int ReadInt16();

		string ReadString();

		bool OpenData(string key);

		void Flush();
	}
}
