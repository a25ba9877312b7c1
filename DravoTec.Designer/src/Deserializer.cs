/*
 * Supports reading the binary format back: ObjectRegistry maps reference ids to rebuilt objects,
 * and CompactBinaryReader reads each byte as a 16-bit value except inside ReadString.
 */
namespace DravoTec.Designer
{
	using System.Collections.Generic;
	using System.IO;
	using System.Runtime.Serialization;

	internal sealed class ObjectRegistry
	{
		#region private members
		Dictionary <long, object> idToObject;
		#endregion

		#region Constructor
		/// <summary>
		/// The selector and context are not stored; only the id map is built.
		/// </summary>
		public ObjectRegistry (ISurrogateSelector selector, StreamingContext context)
		{
			idToObject = new Dictionary<long, object>();
		}
		#endregion

		#region Public methods
		public object GetObject (long id) 
		{
			object item;
			
			// An unknown id yields null, and SetObject overwrites whatever is already stored under
			// an id.
			idToObject.TryGetValue (id, out item);
			
			return item;
		}
		public void SetObject (object item, long id)
		{
			idToObject[id] = item;
		}
		#endregion
	}

	sealed class CompactBinaryReader : BinaryReader
	{
		bool readInt16AsByte = false;

		public CompactBinaryReader (Stream stream) : base (stream)
		{
		}
		public override byte ReadByte()
		{
			// Outside ReadString each byte takes two bytes in the stream and is truncated to its
			// low 8 bits.
			if(readInt16AsByte)
				return base.ReadByte ();
			else
				return (byte)base.ReadInt16 ();
		}
		public override byte[] ReadBytes(int count)
		{
			if (readInt16AsByte)
				return base.ReadBytes (count);

			byte[] value = new byte [count];
			for (int i = 0; i < count; i++)
				value [i] = (byte)base.ReadInt16 ();
			return value;
		}
		public override string ReadString()
		{
			// reads a string written a different way
			readInt16AsByte = true;
			string value = base.ReadString ();
			readInt16AsByte = false;
			return value;
		}
	}
}
