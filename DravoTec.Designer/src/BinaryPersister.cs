/*
 * Rebuilds an object graph from a binary stream, filling values through the IPersistBase callbacks
 * that persistable objects call back into. Start must run first: it checks the header mark,
 * records the target assembly and namespace, and may swap in a CompactBinaryReader. Objects,
 * fonts, types and assemblies are keyed by 64-bit reference codes in m_context, so a code seen
 * again yields the instance already built instead of reading a body. SerializeObject dispatches on
 * a kind byte to inline values, arrays, collections or IPersistable objects, recursing through
 * Serialize for nested members.
 */
using System;
using System.IO;
using System.Drawing;
using System.Reflection;
using System.Runtime.Serialization;
using Diag = System.Diagnostics.Trace;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer
{
    /// <summary>
    /// Reads persisted objects from a binary stream.
    /// </summary>
    internal sealed class BinaryPersister: PersistenceBase, IPersistBase
    {
		/// <summary>
		/// Start replaces this reader when the version's low byte is 1, so every later read goes
		/// through the new one.
		/// </summary>
		private BinaryReader m_reader;
		/// <summary>
		/// Maps reference codes from the stream to objects, types and assemblies already built;
		/// code 0 means null and is never looked up.
		/// </summary>
		private ObjectRegistry m_context;

        /// <summary>
        /// The saved names come from the stream header, while m_assembly and m_namespace come from
        /// the root object passed to Start; FindType uses both to map old namespaces onto current
        /// ones.
        /// </summary>
        private string m_savedAssemblyName, m_namespace;
		private string m_savedNamespace;
		private Assembly m_assembly;
		private bool m_java;

		public BinaryPersister(Stream stream)
		{
			m_reader = new BinaryReader(stream);
			m_context = new ObjectRegistry(null, this.context);
		}

		/// <summary>
		/// The primitive overloads ignore the name and default because values are stored by
		/// position only, so callers must request fields in exactly the order they were written.
		/// </summary>
		public bool Serialize(string name, ref bool flag, bool defaultValue)
		{
			flag = m_reader.ReadBoolean();
			return true;
		}

        bool IPersistBase.Serialize(string name, ref int val, int defVal)
		{
			val = m_reader.ReadInt32();
			return true;
		}

        bool IPersistBase.Serialize(string name, ref short val, short defVal)
		{
			val = m_reader.ReadInt16();
			return true;
		}

        bool IPersistBase.Serialize(string name, ref double val, double defVal)
		{
			val = m_reader.ReadDouble();
			return true;
		}

        bool IPersistBase.Serialize(string name, ref float val, float defVal)
		{
			val = m_reader.ReadSingle();
			return true;
		}

		/// <summary>
		/// A presence byte comes before the string, so null and an empty string stay distinct; a
		/// zero byte yields null without reading more.
		/// </summary>
		public bool Serialize(System.String name, ref System.String entry)
		{
			byte flag = m_reader.ReadByte();

			if (flag != 0)
			{
				entry = m_reader.ReadString();
				return true;
			}

			entry = null;
			return true;
		}

        bool IPersistBase.Serialize(string name, ref System.Drawing.Color val)
		{
			// Goes through the general object reader, which returns a Color when the kind byte is
			// 1 and the value kind byte is 1.
			val = (Color)SerializeObject(name, val, "A", ObjFlags.None, 0);
			return true;
		}

        bool IPersistBase.Serialize(string name, ref Point point)
		{
			point.X = m_reader.ReadInt32();
			point.Y = m_reader.ReadInt32();
			return true;
		}

        /// <summary>
        /// The layout is an Int32 length followed by raw bytes. Any existing image is disposed
        /// first, so a length of 0 leaves val null. The MemoryStream stays open because
        /// Image.FromStream needs it for the image's lifetime.
        /// </summary>
        bool IPersistBase.Serialize(string name, ref Image val)
		{
			int length = m_reader.ReadInt32();

			if (val != null)
			{
				val.Dispose();
				val = null;
			}

			if (length != 0)
			{
				byte[] buffer = new byte[length];
				m_reader.Read(buffer, 0, length);
				MemoryStream stream = new MemoryStream(buffer);
				val = Image.FromStream(stream);
			}

			return true;
		}

        bool IPersistBase.Serialize(string name, ref Font val)
		{
			// fonts are shared by reference
			bool mustRead;
			long refHashCode;
			object found = Serialize(out mustRead, out refHashCode);

			// A code of 0 gives a null font, and a known code gives the shared instance. Both
			// return false because no font body follows in the stream.
			if (!mustRead)
			{
				val = (Font)found;
				return false;
			}

			// After the reference code come an Int32 name count, that many presence-marked
			// strings, a Single em size and the style as an enum. Only the first name builds the
			// font.
			int count = 0;
			float emSize = 8f;
			FontStyle forStyle = FontStyle.Regular;

			// first get number of font names
			((IPersistBase)this).Serialize(name, ref count, 1);
			string[] fontNames = new string[count];

			for (int i = 0; i < count; i++)
			{
				string fontName = null;
				Serialize(name, ref fontName);
				fontNames[i] = fontName;
			}

			((IPersistBase)this).Serialize(name, ref emSize, 8f);
			forStyle = (FontStyle)ReadEnum(name, forStyle, FontStyle.Regular);

			val = new Font(fontNames[0], emSize, forStyle, GraphicsUnit.Point);
			// Registering under the code lets later references to the same font reuse this
			// instance.
			this.m_context.SetObject(val, refHashCode);

			return true;
		}

        /// <summary>
        /// The read width follows the enum's underlying type. Int-backed enums such as FontStyle
        /// read 4 bytes, and every other underlying type reads 8.
        /// </summary>
        public Enum ReadEnum(string name, Enum val, Enum defVal)
		{
			ulong dval;

            if (Enum.GetUnderlyingType(val.GetType()) == typeof(int))
			{
				dval = m_reader.ReadUInt32();
			}
			else
			{
				dval = m_reader.ReadUInt64();
			}

			return (Enum)Enum.ToObject(val.GetType(), dval);
		}

        Enum IPersistBase.Serialize(string name, Enum val, Enum defVal)
		{
			return ReadEnum(name, val, defVal);
		}

		/// <summary>
		/// A known reference code returns the existing instance without consuming a body. An
		/// unknown code reads the body and registers the result under that code.
		/// </summary>
		public object Serialize(string name, object parent, string sname, ObjFlags flags)
		{
			bool mustRead;
			long refHashCode;
			object arr = Serialize(out mustRead, out refHashCode);

			if (!mustRead)
			{
				return arr;
			}

            if (sname != null)
            {
                flags |= ObjFlags.NoType;
            }

			return this.SerializeObject(name, parent, sname, flags, refHashCode);
		}

		/// <summary>
		/// If the mark does not match iname character for character, the method returns false
		/// before any state is set. After the mark come a UInt16 version, an Int32 that is skipped,
		/// and the saved assembly and namespace strings.
		/// </summary>
		public bool Start(object obj, string iname, PersFlags flags)
		{
			// read and compare mark
			char[] mark = m_reader.ReadChars(iname.Length);

			if (mark.Length != iname.Length)
				return false;

			for (int i = 0; i < iname.Length; i++)
				if (mark[i] != iname[i])
					return false;

			m_assembly = obj.GetType().Assembly;
			m_namespace = obj.GetType().Namespace;

			ushort version = m_reader.ReadUInt16();
			m_reader.ReadInt32();

            // Only the low byte counts, so versions 0x0001 and 0x0201 both switch readers. The
            // switch happens before the two header strings, so they are read through the new
            // reader.
            if ((version & (ushort)0xff) == 1)
			{
				m_reader = new CompactBinaryReader(m_reader.BaseStream);
				this.flags |= PersFlags.Java;
				m_java = true;
			}
            else
            {
                m_java = false;
            }

			m_savedAssemblyName = m_reader.ReadString();
			m_savedNamespace = m_reader.ReadString();

			return true;
		}

		public void Dispose()
		{
		}

		public bool CanSerialize(string name)
		{
			return false;
		}

        /// <summary>
        /// There are three outcomes. Code 0 gives null with mustRead false. A registered code gives
        /// the instance with mustRead false. An unregistered code gives null with mustRead true,
        /// and the caller must then read the body and register it.
        /// </summary>
        object Serialize(out bool mustRead, out long refHashCode)
        {
            refHashCode = m_reader.ReadInt64();

            if (refHashCode == 0)
            {
                mustRead = false;
                return null;
            }

            object found = m_context.GetObject(refHashCode);

            if (found == null)
            {
                mustRead = true;
                return null;
            }

			mustRead = false;
			return found;
        }

		/// <summary>
		/// A type record is an Int64 code, where 0 stops at once with null. Otherwise a name flag
		/// is always read, even when the code is cached. found comes back false only when the type
		/// came from the cache.
		/// </summary>
		Type FindType(object obj, string name, out bool found, out long hashCode)
		{
			// read hashcode where type should be registered
			found = true;
			hashCode = m_reader.ReadInt64();

			if (hashCode == 0)
			{
				return null;
			}

			Type type = (Type)m_context.GetObject(hashCode);
			bool hasName = m_reader.ReadBoolean();

			if (type != null)
			{
				found = false;
				return type;
			}

			if (!hasName)
			{
				// Without a stored name, the type is taken from the existing object, or looked up
				// as m_namespace + "." + name in the root assembly.
				if (obj == null)
				{
					type = m_assembly.GetType(m_namespace + "." + name);
				}
				else
				{
					type = obj.GetType();
				}

				if (type == null)
				{
					Diag.WriteLine(String.Format("Serializing: Type is null {0}.{1}", m_namespace, name));
				}
			}
			else
			{
				// get assembly of the type
				long asHashCode = m_reader.ReadInt64();
				// An unknown assembly code is followed by a name string. An empty name, or one
				// equal to the saved assembly name, maps to the root assembly.
				Assembly assembly = (Assembly)m_context.GetObject(asHashCode);

				if (assembly == null)
				{
					string asName = m_reader.ReadString();

					if (asName.Length == 0 || asName == m_savedAssemblyName)
					{
						assembly = m_assembly;
					}
					else
					{
						assembly = TypeResolver.LoadAssembly(asName, (this.flags & PersFlags.FullName) != 0);
					}

					m_context.SetObject(assembly, asHashCode);
				}

				string typeNamespace = m_reader.ReadString();
				string typeName = m_reader.ReadString();

                // For the root assembly, the saved namespace text is replaced by the current one.
                // For example, saved "Old.Ns" with current "New.Ns" turns "Old.Ns.Ctl." into
                // "New.Ns.Ctl.". The namespace must carry its trailing separator because typeName
                // is appended directly.
                if (assembly != m_assembly)
				{
					typeNamespace = TypeResolver.GetStringValue(typeNamespace);
				}
				else
				{
					typeNamespace = typeNamespace.Replace(m_savedNamespace, m_namespace);
				}

				if (m_java)
				{
					type = TypeResolver.ResolveTypeOrDefault(type, obj, assembly, typeName, typeNamespace);
				}
				else
				{
					string full_name = typeNamespace + typeName;
					type = assembly.GetType(full_name);

					if (type == null)
					{
						// The fallback scans every type comparing FullName, or simply uses the
						// existing object's type when one was passed.
						if (obj == null)
						{
							// try find the first one that match the name
							Type[] types = assembly.GetTypes();

							for (int i=0; i < types.Length; i++)
							{
								Type vtype = types[i];

								if (vtype.FullName == full_name)
								{
									type = vtype;
									break;
								}
							}
						}
						else
						{
							type = obj.GetType();
						}
					}
				}

				if (type == null)
				{
					Diag.WriteLine(String.Format("Serializing: Type is null {0}{1}", typeNamespace, typeName));
				}
			}

			if (type != null)
			{
				m_context.SetObject(type, hashCode);
			}

			return type;
		}

		Type FindType()
		{
			bool found;
			long hashCode;

			return FindType(null, null, out found, out hashCode);
		}

		/// <summary>
		/// The element TypeCode is read once for the whole collection, and each item is preceded by
		/// a nonzero byte, with zero ending the loop. Without KeepOldValues the target is cleared
		/// and items are added. With it, existing items are read into in place and never re-added.
		/// </summary>
		void SerializeObject(object parent, ObjFlags flags)
		{
			bool reuse = (this.flags & PersFlags.KeepOldValues) != 0;
			PropertyInfo prop = null;

			TypeCode tc = (TypeCode)m_reader.ReadInt16();
			ObjFlags itemFlags = (flags & ObjFlags.External) != 0 ? ObjFlags.External : ObjFlags.None;

			IListPersist list = parent as IListPersist;

			if (list != null)
			{
				object name;
				int[] idx;
				list.EnumeratedItemToIndex(null, out idx, out name);

				if (!reuse)
				{
					list.Clear();
				}

				// A null index from EnumeratedItemToIndex makes the list be handled like a plain
				// collection.
				if (idx == null)
				{
					list = null;
				}
			}
			else
			{
				if (!reuse)
				{
					TypeResolver.ClearCollection(parent);
				}
				else if (parent != null)
				{
					prop = parent.GetType().GetProperty("Item", new Type[]{typeof(int)});
				}
			}

			int count = 0;

			while (m_reader.ReadByte() != 0)
			{
				object val = null;
				int[] index = null;
				bool read = true;

				// Exceptions while reading the index or fetching the existing item are swallowed,
				// so the item is then read with whatever val holds.
				try
				{
					if (list != null)
					{
						// IList
						index = (int[])Serialize(null, null, null, ObjFlags.Array);

						// A null index means no item body follows this continuation byte.
						if (index == null)
						{
							read = false;
						}
						else if (reuse)
						{
							val = list.ItemFromIndex(index);
						}
					}
					else if (reuse && prop != null)
					{
						val = prop.GetValue(parent, new object[]{count});
					}
				}
				catch
				{
				}

				if (read)
				{
					val = SerializeObject(null, val, tc, false, itemFlags);

					if (!reuse)
					{
						if (list == null)
						{
							TypeResolver.AddToCollection(parent, val);
						}
						else
						{
							list.SetItem(index, val);
						}
					}
				}

				// count is the position passed to the Item[int] indexer when reusing values.
				count++;
			}
		}

		/// <summary>
		/// A boolean says whether the element type is written: an Int16 TypeCode, plus a type
		/// record for Object. When the boolean is false the array is object[]. A skipped Int32 and
		/// the Int32 count follow.
		/// </summary>
		private object SerializeArray(Array arr, ObjFlags flags)
		{
			Type type;
			TypeCode ctype;
			ObjFlags itemFlags = (flags & ObjFlags.External) != 0 ? ObjFlags.External : ObjFlags.None;

			if (m_reader.ReadBoolean())
			{
				ctype = (TypeCode)m_reader.ReadInt16();

				if (ctype != TypeCode.Object)
				{
					type = GetTypeFromTypeCode(ctype);
				}
				else
				{
					type = FindType();
					ctype = Type.GetTypeCode(type);
				}
			}
			else
			{
				type = typeof(object);
				ctype = TypeCode.Object;
			}

			m_reader.ReadInt32();
			int count = m_reader.ReadInt32();

			Array carr = arr;
			// With Reuse, a 3-element array and a count of 3 is filled in place, while a count of
			// 4 allocates a new array.
			if ((flags & ObjFlags.Reuse) == 0 || arr.Length != count)
			{
				carr = Array.CreateInstance(type, count);
			}

			// Int32 and Double arrays are stored as raw values. All other element types carry
			// their own type code per element.
			if (ctype == TypeCode.Int32)
			{
				int[] iarr = (int[])carr;

				for (int i=0; i < count; i++)
					iarr[i] = m_reader.ReadInt32();

				return carr;
			}

			if (ctype == TypeCode.Double)
			{
				double[] darr = (double[])carr;

				for (int i=0; i < count; i++)
					darr[i] = m_reader.ReadDouble();

				return carr;
			}

			for (int i=0; i < count; i++)
			{
				object val = null;

				if ((this.flags & PersFlags.KeepOldValues) != 0 && arr != null && i < arr.Length)
				{
					val = arr.GetValue(i);
				}

				object rec = SerializeObject(null, val, TypeCode.Empty, true, itemFlags);

				carr.SetValue(rec, i);
			}

			return carr;
		}

		private Color SerializeColor()
		{
			// A selector of -1 means four ARGB bytes follow, and alpha 0 maps to Transparent
			// whatever the RGB values are. A selector of -2 means Empty, and any other value is a
			// KnownColor.
			short i = m_reader.ReadInt16();

			switch (i)
			{
				case -1:
					byte a = m_reader.ReadByte();
					byte r = m_reader.ReadByte();
					byte g = m_reader.ReadByte();
					byte b = m_reader.ReadByte();

					if (a == 0)
						return Color.Transparent;

					return Color.FromArgb(a, r, g, b);

				case -2: return Color.Empty;
			}

			return Color.FromKnownColor((KnownColor)i);
		}

		private Point SerializePoint()
		{
			int x = m_reader.ReadInt32();
			int y = m_reader.ReadInt32();

			return new System.Drawing.Point(x, y);
		}

		/// <summary>
		/// Kind 5 returns the current object, kind 1 an inline Color or Point, and kind 4 an array.
		/// Any other kind reads a type record, then creates or reuses the instance and reads its
		/// body.
		/// </summary>
		private object SerializeObject(string name, object obj, string typeName, ObjFlags flags, long refHashCode)
		{
			// create object and initialize it with stream information
			object oldObj = obj;

			// Unless KeepOldValues or Reuse is set, the passed instance is dropped so a fresh one
			// is built. oldObj stays as the fallback when creation returns null.
			if ((this.flags & PersFlags.KeepOldValues) == 0 && (flags & ObjFlags.Reuse) == 0)
			{
				obj = null;
			}

			byte kind = m_reader.ReadByte();

			if (kind == 5)
			{
				return obj;
			}

			if (kind == 1)
			{
				byte valueKind = m_reader.ReadByte();

				if (valueKind == 1)
					return SerializeColor();

				if (valueKind == 4)
					return SerializePoint();

				return null;
			}

			if (kind == 4)
			{
				return SerializeArray(obj as Array, flags);
			}

			// get object type
			bool found;
			long hashCode;
            Type type = FindType(obj, typeName, out found, out hashCode);

			if (type == null && obj == null)
			{
				return null;
			}

			object result;

			// The existing object is reused when its type matches exactly, or whenever Reuse is
			// set.
			if (obj != null && (type == obj.GetType() || (flags & ObjFlags.Reuse) != 0))
			{
				result = obj;
			}
			else
			{
				EventHandler callback = null;

                if ((flags & ObjFlags.External) != 0)
                {
                    callback = this.createObjectDelegate;
                }

				result = TypeResolver.CreateSerializedObject(type, callback, this.m_assembly);

				if (result == null)
				{
					result = oldObj;
				}
			}

			// Registration happens before the body so that self-references or cycles deeper in the
			// stream resolve to this instance.
			if (refHashCode != 0)
			{
				// register it here so references deeper in the stream can find it
				m_context.SetObject(result, refHashCode);
			}

			// Kind 2 means collection items come first, and then a second kind byte chooses how
			// the object finishes.
			if (kind == 2)
			{
				SerializeObject(result, flags);
				kind = m_reader.ReadByte();
			}

			switch (kind)
			{
				case 0:
					IPersistable ipers = result as IPersistable;

					if (ipers != null)
					{
						ipers.Serialize(false, this);
					}
					break;

				// In this path items are read as nested objects behind nonzero bytes, and the
				// object returns without the deserialization callback.
				case 2:
					int index = 0;

					while (m_reader.ReadByte() != 0)
					{
						object item = Serialize(index.ToString(this.culture), null, null, ObjFlags.None);
						TypeResolver.AddToCollection(result, item);
						index += 2;
					}

					return result;
			}

			// finalize the object
            IDeserializationCallback deserializationCallback = result as IDeserializationCallback;

            if (deserializationCallback != null)
            {
                deserializationCallback.OnDeserialization(null);
            }

			return result;
		}

		/// <summary>
		/// With array set, the TypeCode is read from the stream first. An Object code is followed
		/// by a sub-kind byte: 0 is an enum (type record, then its value), 1 a full object, 3 an
		/// array and 4 a point. Any other sub-kind goes through reference-tracked Serialize.
		/// </summary>
		private object SerializeObject(string name, object obj, TypeCode code, bool array, ObjFlags flags)
		{
			if (array)
			{
				code = (TypeCode)m_reader.ReadInt16();
			}

			if (code == TypeCode.Object)
			{
				byte i = m_reader.ReadByte();

				switch (i)
				{
					case 0:
						bool found;
						long refHashCode;
						Type type = FindType(obj, null, out found, out refHashCode);
						object ev = SerializeObject(name, null, TypeCode.Empty, true, flags);

						return Enum.ToObject(type, ev);
					case 1:
						return SerializeObject(name, obj, null, ObjFlags.None, 0);
					case 3:
						return SerializeArray(null, ObjFlags.None);
					case 4:
						return SerializePoint();
				}

				return Serialize(name, obj, null, flags);
			}

			switch (code)
			{
				case TypeCode.Empty:	return null;	//Null reference
				case TypeCode.DBNull:	return null;	//Database null value
				case TypeCode.Boolean:	return m_reader.ReadBoolean();	//Boolean
				case TypeCode.Char:		return m_reader.ReadChar();		//Character
				case TypeCode.SByte:	return m_reader.ReadSByte();	//Signed 8-bit integer
				case TypeCode.Byte:		return m_reader.ReadByte();		//Unsigned 8-bit integer
				case TypeCode.Int16:	return m_reader.ReadInt16();	//Signed 16-bit integer
				case TypeCode.UInt16:	return m_reader.ReadUInt16();	//Unsigned 16-bit integer
				case TypeCode.Int32:	return m_reader.ReadInt32();	//Signed 32-bit integer
				case TypeCode.UInt32:	return m_reader.ReadUInt32();	//Unsigned 32-bit integer
				case TypeCode.Int64:	return m_reader.ReadInt64();	//Signed 64-bit integer
				case TypeCode.UInt64:	return m_reader.ReadUInt64();	//Unsigned 64-bit integer
				case TypeCode.Single:	return m_reader.ReadSingle();	//Single-precision floating point number
				case TypeCode.Double:	return m_reader.ReadDouble();	//Double-precision floating point number
				case TypeCode.Decimal:	return m_reader.ReadDecimal();	//Fixed precision numbers
				case TypeCode.DateTime:	return DateTimeHelper.FromDouble(m_reader.ReadDouble());	//Date and Time
				case TypeCode.String:	return m_reader.ReadString();	//String
			}

			// Type codes not listed yield null without consuming any bytes.
			return null;
		}
    }
}
