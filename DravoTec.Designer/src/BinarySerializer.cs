/*
 * Writes a designer object graph to a stream in a compact binary form with no field names, so a
 * reader must request values in the same order they were written. Start must come first and writes
 * the header. Objects then pass through Serialize, where an ObjectIDGenerator lets each reference
 * be written in full once and afterwards only as its id. WriteObject, WriteValue, WriteArrayItems
 * and WriteCollectionItems emit marker bytes and type codes that tell a reader how to rebuild each
 * value, and IPersistable objects write their own members back through this serializer. Dispose
 * flushes the writer.
 */
namespace DravoTec.Designer
{
	using System;
	using System.Collections;
	using System.IO;
	using System.Reflection;
	using System.Drawing;
	using System.Runtime.Serialization;
	using DravoTec.WinForms.Internal;

	sealed class BinarySerializer : PersistenceBase, IPersistBase
	{
		/// <summary>
		/// Shared by every write; Dispose only flushes it and does not close the stream.
		/// </summary>
		BinaryWriter binaryWriter;
		/// <summary>
		/// One id space covers objects, types and assemblies; ids start at 1, so 0 can mark a null
		/// reference.
		/// </summary>
		ObjectIDGenerator iDGenerator;
		/// <summary>
		/// Set by Start from the root object's type; types from this assembly are written with an
		/// empty assembly name.
		/// </summary>
		Assembly dravoTecAssembly;

		public BinarySerializer (Stream stream)
		{
			binaryWriter = new BinaryWriter (stream);
			iDGenerator = new ObjectIDGenerator ();
			// Makes GetAssemblyName return full names, both in the header and for types from other
			// assemblies.
			flags |= PersFlags.FullName;
		}
		string GetAssemblyName (Assembly assembly) 
		{
			return TypeResolver.GetAssemblyName (assembly, (flags & PersFlags.FullName) != 0);
		}
		#region Persist primitive scalar types
		/// <summary>
		/// The scalar overloads write the raw value unconditionally and ignore field and def, so
		/// default values still take space and only their order identifies them.
		/// </summary>
		public bool Serialize(string field, ref bool i, bool def)
		{
			binaryWriter.Write (i);
			return true;
		}
		bool IPersistBase.Serialize(string field, ref int i, int def)
		{
			binaryWriter.Write (i);
			return true;
		}
		bool IPersistBase.Serialize(string field, ref short i, short def)
		{
			binaryWriter.Write (i);
			return true;
		}
		bool IPersistBase.Serialize(string field, ref double i, double def)
		{
			binaryWriter.Write (i);
			return true;
		}
		bool IPersistBase.Serialize(string field, ref float i, float def)
		{
			binaryWriter.Write (i);
			return true;
		}
		#endregion

		#region Serialize primitive reference types
		/// <summary>
		/// Serializes a string.
		/// This implementation does not take into account Version and ongoing compatibility,
		/// but it doesn't really need the value is always written.
		/// </summary>
		/// <param name="field">Not used.</param>
		/// <param name="value">String value.</param>
		/// <returns>This method always returns true which indicates its generic success.</returns>
		public bool Serialize (string field, ref string value)
		{
			// Written as a marker byte, followed for non-null values by the BinaryWriter
			// length-prefixed string; null costs one byte, 0, while an empty string is 1 followed
			// by a zero length.
			const byte PERSIST_NULL = 0;
			const byte PERSIST_STRING = 1;

			// if null value write PERSIST_NULL marker
			byte type = PERSIST_NULL;
			if (value != null)
				type = PERSIST_STRING;

			binaryWriter.Write (type);

			// write string
			if (type == PERSIST_STRING)
				binaryWriter.Write (value);
			
			return true;
		}
		bool IPersistBase.Serialize (string field, ref Color color) 
		{
			// Two leading 1 bytes precede the colour code, and a reader must consume them before
			// the short.
			binaryWriter.Write ((byte) 1);
			binaryWriter.Write ((byte) 1);
			// The short selects the form: -2 for an empty colour, a KnownColor value for system
			// colours, or -1 followed by the A, R, G and B bytes for all others, including named
			// non-system colours such as Red.
			if (color.IsEmpty)
			{
				binaryWriter.Write ((short)-2);
			}
			else if (color.IsSystemColor)
			{
				binaryWriter.Write ((short)color.ToKnownColor ());
			}
			else
			{
				binaryWriter.Write ((short)-1);
				binaryWriter.Write (color.A);
				binaryWriter.Write (color.R);
				binaryWriter.Write (color.G);
				binaryWriter.Write (color.B);
			}
			return true;
		}
		bool IPersistBase.Serialize (string field, ref Point point)
		{
			binaryWriter.Write (point.X);
			binaryWriter.Write (point.Y);
			return true;
		}
		bool IPersistBase.Serialize (string field, ref Image image)
		{
			// A null image is written as a zero length, so a reader must treat length 0 as null.
			if (image == null)
			{
				//	write length==0, i don't want to write a special marker
				binaryWriter.Write (0);
				return true;
			}

			MemoryStream memoryStream = new MemoryStream ();
			// Keeps the original encoding when possible; if saving in RawFormat throws
			// ArgumentException or COMException, the image is re-encoded as PNG.
			try
			{
				image.Save (memoryStream, image.RawFormat);
			}
			catch (ArgumentException)
			{
				image.Save (memoryStream, System.Drawing.Imaging.ImageFormat.Png);
			}
			catch (System.Runtime.InteropServices.COMException)
			{
				image.Save (memoryStream, System.Drawing.Imaging.ImageFormat.Png);
			}
			// Layout is an int length followed by exactly that many encoded bytes.
			byte[] buf = memoryStream.ToArray ();
			// write out the image length
			binaryWriter.Write (buf.Length);
			// write out the image thing
			binaryWriter.Write (buf);
			return true;
		}
		bool IPersistBase.Serialize (string field, ref Font font)
		{
			// The font body follows its reference id only the first time this instance is seen; a
			// repeated font is written as its id alone, and a null font as id 0.
			if (WriteObjectRef (font))
			{
				FontStyle style = font.Style;
				string name = font.Name;
				// Body order is version (int 1), name (marker plus string), size in points (float)
				// and style (Int32, since FontStyle is int based).
				int version = 1;
				float size = font.SizeInPoints;

				((IPersistBase)this).Serialize (field, ref version, 1);
				Serialize (field, ref name);
				((IPersistBase)this).Serialize (field, ref size, 8f);
				WriteEnum (field, style, FontStyle.Regular);
			}
			return true;
		}
		#endregion
		#region Serialize enums
		/// <summary>
		/// Peforms enum serialization. Internally this re-routes the serialization to a simple number interpretation
		/// of the enum. This can be OK in cases when the actual enum type is known by the Serializer.
		/// </summary>
		/// <param name="field">Not used.</param>
		/// <param name="value">An enum value to serialize.</param>
		/// <param name="def">Not used.</param>
		/// <returns>The serialized value.</returns>
		public Enum WriteEnum (string field, Enum value, Enum def)
		{
			// Int-backed enums take 4 bytes and every other underlying type is widened to an
			// 8-byte Int64, so a reader must know the enum type to know the width.
			if (Enum.GetUnderlyingType (value.GetType ()) == typeof (int))
				binaryWriter.Write (Convert.ToInt32 (value, culture));
			else
				binaryWriter.Write (Convert.ToInt64 (value, culture));
			return value;
		}
		Enum IPersistBase.Serialize (string field, Enum value, Enum def)
		{
			return WriteEnum (field, value, def);
		}
		#endregion
		#region Serialize reference types
		public object Serialize(string field, object obj, string expected, ObjFlags flags)
		{
			// Nothing more is written when obj is null or has already been seen; the id alone lets
			// a reader resolve the shared instance.
			if (WriteObjectRef (obj))
			{
				// Supplying an expected type suppresses the type name, so the reader must already
				// know the type.
				if (expected != null)
					flags |= ObjFlags.NoType;
				WriteObject (field, obj, flags);
			}
			return obj;
		}
		#endregion
		#region Serialize Start and End
		public bool Start (object rootObj, string version, PersFlags flags)
		{
			ushort majorVersion = 0;
			int minorVersion = 0;

			// The version characters carry no length prefix, so a reader must know how many to
			// read; two zero version numbers follow, as a ushort and an int.
			binaryWriter.Write (version.ToCharArray());
			binaryWriter.Write (majorVersion);
			binaryWriter.Write (minorVersion);

			Type rootType = rootObj.GetType ();
			// Kept so WriteType can write an empty name for types from the root's assembly.
			dravoTecAssembly = rootType.Assembly;
			binaryWriter.Write (GetAssemblyName (dravoTecAssembly));

			string rootNamespace = rootType.Namespace;
			// A type in the global namespace has a null Namespace, which is written as an empty
			// string.
			if (rootNamespace == null)
				rootNamespace = string.Empty;
			binaryWriter.Write (rootNamespace);
			return true;
		}

		public void Dispose ()
		{
			binaryWriter.Flush ();
		}
		#endregion

		#region implementation

		public bool CanSerialize (string field)
		{
			return true;
		}
		/// <summary>
		/// Writes the reference header used for objects and fonts: an 8-byte 0 for null, otherwise
		/// the id. Returns true only the first time, which tells the caller to write the body.
		/// </summary>
		bool WriteObjectRef (object obj)
		{
			if (obj == null)
			{
				//a serialized reference is written now
				binaryWriter.Write ((long)0);
				return false;
			}
			bool firstTime; 
			long objID = iDGenerator.GetId (obj, out firstTime);
			// objID will never be 0!
			binaryWriter.Write(objID);	// write to the stream (long: 8 bytes), object id
			return firstTime;
		}
		bool WriteType (Type type, out long objID, ObjFlags flags)
		{
			bool firstTime;
			// Types share the id space with objects, so a reader can resolve this id like any
			// other reference.
			objID = iDGenerator.GetId (type, out firstTime);
			binaryWriter.Write (objID);	// write to the stream (long: 8 bytes), object id
			if (objID == 0)
				return true;

			// The bool is written even for a repeated type; the namespace and name follow only the
			// first time, and only when type info is enabled.
			bool writeType = (flags & ObjFlags.NoType) == 0;
			binaryWriter.Write (writeType);
			if (firstTime && writeType)
			{
				Assembly assembly = type.Assembly;
				bool newAssembly;
				// Each assembly has its own id, and its name is written once, the first time one
				// of its types is written in full.
				long assemblyID = iDGenerator.GetId (assembly, out newAssembly);
				binaryWriter.Write (assemblyID);	// write to the stream (long: 8 bytes), object id
				if (newAssembly)
				{
					if (assembly != dravoTecAssembly)
						binaryWriter.Write (GetAssemblyName (assembly));
					else
						binaryWriter.Write (string.Empty);      // assembly name
				}
				string typeNamespace = type.Namespace;
				if (typeNamespace == null)
					typeNamespace = string.Empty;
				binaryWriter.Write (typeNamespace);
				// This leaves the type name with its leading dot, for example ".Axis" from
				// "DravoTec.Designer.Axis".
				string typeName = type.FullName.Substring (typeNamespace.Length);
				binaryWriter.Write (typeName);
			}
			return firstTime;
		}
		bool WriteType (Type type)
		{
			long id;
			return WriteType (type, out id, ObjFlags.None);
		}
		void WriteCollectionItems (Type elementType, object obj)
		{
			TypeCode typeCode;
			Type itemType;
			IEnumerable enumerable = obj as IEnumerable;
			IListPersist listPersist = obj as IListPersist;
			// A non-enumerable object gets no item section at all, not even the type code.
			if (enumerable == null)
				return;

			// The item type comes from an int indexer named Item on the collection type. Without
			// one, the code written is Object and each item's runtime type decides how WriteValue
			// writes it.
			PropertyInfo indexerProperty = elementType.GetProperty("Item", new Type[] { typeof(int) });
			if(indexerProperty != null)
			{
				itemType = indexerProperty.PropertyType;
				typeCode = Type.GetTypeCode(itemType);
			}
			else
			{
				itemType = null;
				typeCode = TypeCode.Object;
			}
			binaryWriter.Write((short)typeCode);

			IEnumerator e = enumerable.GetEnumerator();
			try
			{
				while(e.MoveNext ())
				{
					object current = e.Current;
					// Each item is preceded by byte 1 and the list ends with byte 0, so no count
					// is needed up front.
					binaryWriter.Write ((byte)1);
					object item = current;
					bool writeItem = true;
					if (listPersist != null)
					{
						int [] index;
						// For IListPersist collections each item is preceded by its index array;
						// when the index comes back null only id 0 is written and the item itself
						// is skipped.
						listPersist.EnumeratedItemToIndex (current, out index, out item);
						Serialize (null, index, null, ObjFlags.Array);
						if (index == null)
							writeItem = false;
					}
					if (writeItem)
						WriteValue(item, itemType, null, false);
				}
			}
			finally
			{
				IDisposable disposable = e as IDisposable;
				if (disposable != null)
				{
					disposable.Dispose();
				}
			}

			binaryWriter.Write((byte)0);
		}
		void WriteArrayItems(Type elementType, object obj)
		{
			TypeCode typeCode;
			int length;
			int i;
			Array array = (Array)obj;
			// Example: the int[] {5, 7} writes true, short 9 (TypeCode.Int32), int 1, int 2, then
			// 5 and 7 with no per-element codes.
			bool hasElementType = elementType.HasElementType;
			binaryWriter.Write(hasElementType);
			if (hasElementType)
			{
				elementType = elementType.GetElementType();
				typeCode = Type.GetTypeCode(elementType);
				binaryWriter.Write((short)typeCode);
				if (typeCode == TypeCode.Object)
					WriteType(elementType);
			}
			else
			{
				elementType = null;
				typeCode = TypeCode.Object;
				WriteType(elementType);
			}
			// A constant 1 is written before the length, and only dimension 0 is recorded.
			length = 1;
			binaryWriter.Write(length);
			length = array.GetLength(0);
			binaryWriter.Write(length);
			// Int32 and Double arrays write raw elements. Other arrays go through WriteValue,
			// which puts each element's type code first when the array type has an element type.
			switch(typeCode)
			{
				case TypeCode.Int32:
					int[] ints = (int[])obj;
					for(i=0;i<length;i++)
						binaryWriter.Write(ints[i]);
					break;
				case TypeCode.Double:
					double[] doubles = (double[])obj;
					for(i=0;i<length;i++)
						binaryWriter.Write(doubles[i]);
					break;
				default:
					IEnumerator enumerator = array.GetEnumerator();
					try
					{
						while (enumerator.MoveNext())
						{
							object o = enumerator.Current;
							WriteValue(o, elementType, null, hasElementType);
						}
					}
					finally
					{
						IDisposable disposable = enumerator as IDisposable;
						if (disposable != null)
						{
							disposable.Dispose();
						}
					}
					break;
			}
		}
		void WriteObject (string field, object obj, ObjFlags flags)
		{
			bool typeWritten = false;
			long id;
			Type type = obj.GetType ();

			// Marker bytes tell the reader the object's shape: 2 starts a collection (type and
			// items, later followed by 0 or 3), 4 an array, 0 an IPersistable body and 5 an object
			// with no body.
			if ((flags & ObjFlags.Collection) != 0)
			{
				binaryWriter.Write ((byte)2);
				WriteType (type, out id, flags);
				typeWritten = true;
				WriteCollectionItems (type, obj);
			}

			if ((flags & ObjFlags.Array) != 0)
			{
				binaryWriter.Write ((byte)4);
				WriteArrayItems (type, obj);
				return;
			}

			IPersistable persistable = obj as IPersistable;
			// The type is written only once, so a persistable collection writes 2, its type, its
			// items, 0 and then its own members.
			if (persistable != null)
			{
				binaryWriter.Write ((byte)0);
				if (!typeWritten)
					WriteType (type, out id, flags);
				// Members are appended through this serializer's IPersistBase methods, in the
				// order the object calls them.
				persistable.Serialize (true, this);
				return;
			}

			if ((flags & ObjFlags.Collection) != 0)
				binaryWriter.Write ((byte)3);
			else
				binaryWriter.Write ((byte)5);
		}
		#endregion

		#region implementation private
		/// <summary>
		/// Writes one value shaped by its TypeCode, putting the code first as a short when
		/// forceType is set. A null value gives TypeCode.Empty, so at most that code is written.
		/// </summary>
		void WriteValue (object value, Type type, string field, bool forceType)
		{
			TypeCode typeCode;
			if (value != null)
			{
				if (type == null)
					type = value.GetType ();
				typeCode = Type.GetTypeCode (type);
			}
			else
			{
				typeCode = TypeCode.Empty;
			}

			if (forceType)
				binaryWriter.Write ((short)typeCode);

			if (typeCode == TypeCode.Object)
			{
				if (type.IsEnum)
				{
					binaryWriter.Write ((byte)0);
					WriteType (type);
					// The enum type is written first, then the value as its underlying primitive;
					// with forceType that primitive gets its own type code too.
					WriteValue (value, System.Enum.GetUnderlyingType (type), field, forceType);
					return;
				}
				if (type.IsValueType)
				{
					if (value is Color)
					{
						Color color = (Color) value;
						binaryWriter.Write ((byte)1);
						((IPersistBase)this).Serialize (field, ref color);
						return;
					}
					if (value is Point)
					{
						Point point = (Point) value;
						binaryWriter.Write ((byte)4);
						binaryWriter.Write (point.X);
						binaryWriter.Write (point.Y);
						return;
					}
					// Other structs are written inline through WriteObject with no reference id,
					// so each occurrence is written again in full.
					binaryWriter.Write ((byte)1);
					WriteObject (field, value, ObjFlags.None);
					return;
				}
				if (type.IsArray)
				{
					binaryWriter.Write ((byte)3);
					WriteArrayItems (type, value);
					return;
				}
				binaryWriter.Write ((byte)2);
				// Reference types go through Serialize, so a shared instance is written once and
				// afterwards only as its id.
				Serialize (field, value, null, ObjFlags.None);
				return;
			}

			switch(typeCode)
			{
				case TypeCode.Boolean:
					binaryWriter.Write((bool)value);
					break;
				case TypeCode.Char:
					binaryWriter.Write((char)value);
					break;
				case TypeCode.String:
					binaryWriter.Write((string)value);
					break;
				case TypeCode.Byte:
					binaryWriter.Write((byte)value);
					break;
				case TypeCode.SByte:
					binaryWriter.Write((sbyte)value);
					break;
				case TypeCode.Int16:
					binaryWriter.Write((short)value);
					break;
				case TypeCode.UInt16:
					binaryWriter.Write((ushort)value);
					break;
				case TypeCode.Int32:
					binaryWriter.Write((int)value);
					break;
				case TypeCode.UInt32:
					binaryWriter.Write((uint)value);
					break;
				case TypeCode.DateTime:
					// Converted through DateTimeHelper.ToOADate and stored as an 8-byte double.
					binaryWriter.Write(DateTimeHelper.ToOADate((DateTime)value));
					break;
				case TypeCode.Double:
					binaryWriter.Write((double)value);
					break;
				case TypeCode.Int64:
					binaryWriter.Write((long)value);
					break;
				case TypeCode.UInt64:
					binaryWriter.Write((ulong)value);
					break;
				case TypeCode.Single:
					binaryWriter.Write((float)value);
					break;
				case TypeCode.Decimal:
					binaryWriter.Write((decimal)value);
					break;
			}
		}
		#endregion
	}
}
