using System;
using System.IO;

namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// The clipboard data of copied annotations: the bytes of the selection written by the chart's
	/// binary writer, read back by its binary reader on paste.
	/// </summary>
	[Serializable]
	public sealed class ClipboardAnnotation
	{
		private byte[] data;

		public ClipboardAnnotation(Stream stream)
		{
			MemoryStream memory = new MemoryStream();
			stream.Position = 0;
			stream.CopyTo(memory);
			data = memory.ToArray();
		}

		public Stream GetStream()
		{
			return new MemoryStream(data, false);
		}
	}
}
