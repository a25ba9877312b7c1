/*
 * Reads and writes designer state as XML. XmlPersister loads a whole document and walks it for the
 * shared element-persistence base, moving a current node down into children and back up.
 * XmlStreamPersister writes text by hand. It holds opening tags in a pending buffer and writes
 * them to the stream only when some value beneath them is written, so elements with no non-default
 * content drop out. Callers must call Start before serializing and Dispose afterwards, which
 * closes the root element and flushes.
 */
using System;
using System.IO;
using System.Drawing;
using System.Reflection;
using System.Security;
using System.Xml;
using System.ComponentModel;
using System.Collections;
using System.Text;
using System.Globalization;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer
{
	sealed internal class XmlPersister: ElementPersistenceBase, IPersistBase
	{
		private XmlDocument xmlDocument;
		private XmlNode current;

		public XmlPersister(Stream stream, object parent, System.Globalization.CultureInfo culture)
			: base(parent, culture) 
		{
			XmlDocument doc = new XmlDocument();
			// With no resolver, loading does not fetch external DTDs or entities referenced by the
			// input.
			doc.XmlResolver = null;

			try 
			{
				doc.Load(stream);

				current = doc.DocumentElement;
			}
			catch (XmlException)
			{
				// Malformed input leaves xmlDocument null, and DecodeObject then returns null for
				// every name instead of throwing.
				doc = null;
			}

			this.xmlDocument = doc;
		}

		override protected object DecodeObject(string name)
		{
			if (xmlDocument == null)
				return null;

			// The element path, when there is one, is put in front of the name. Path "FONT" and
			// name "Size" look for a child called FONTSIZE, case is ignored under the persister's
			// culture, and the first match wins.
			string path = GetElementPath();

			if (path == null)
				path = name;
			else
				path += name;

			foreach (XmlNode node in current.ChildNodes)
				if (string.Compare(path, node.Name, true, ((IPersistBase)this).Culture) == 0)
					return node;	

			return null;
		}

		override protected string ReadValue(string name)
		{
			XmlNode childNode = current;

			// A null name reads the current node's own text; otherwise the named child's text is
			// read, and a missing child gives null.
			if (name != null)
			{
				childNode = (XmlNode) DecodeObject(name);

				if (childNode == null)
					return null;
			}

			return childNode.InnerText.Trim();
		}

		override protected object EncodeObject(object newCurrent)
		{
			XmlNode old;

			// The child becomes current and the parent is returned; passing that parent to
			// ReleaseObject restores it.
			old = current;

			current = (XmlNode)newCurrent;

			return old;
		}

		override protected void ReleaseObject(object newCurrentImp)
		{
			current = (XmlNode)newCurrentImp;
		}

		override protected string GetItemName(object impObject)
		{
			return ((XmlNode)impObject).Name;
		}

		override protected string GetAttribute(string name)
		{
			XmlAttribute a;

			// A missing attribute on the current node gives null.
			a = current.Attributes[name];

			if (a == null)
				return null;

			return a.Value;
		}

		override protected System.Collections.IEnumerable EnumerateChildren()
		{
			return new XmlChildEnumerator(current);
		}

		override protected void FinishItem(object impObject)
		{
		}
	}

	/// <summary>
	/// Walks a node's children by position. GetEnumerator returns this same instance, so it gives
	/// one pass unless Reset is called.
	/// </summary>
	sealed internal class XmlChildEnumerator: IEnumerator, IEnumerable
	{
		private XmlNodeList list;
		private int index;

		public XmlChildEnumerator(XmlNode current)
		{
			// Starts before the first child, so the first MoveNext lands on index 0.
			index = -1;

			list = current.ChildNodes;
		}
		/// <summary>
		/// Valid only after MoveNext has returned true.
		/// </summary>
		object IEnumerator.Current
		{
			get
			{
				return list[index];
			}
		}
		bool IEnumerator.MoveNext()
		{
			index ++;
			return index < list.Count;
		}
		void IEnumerator.Reset()
		{
			index = -1;
		}
		IEnumerator IEnumerable.GetEnumerator()
		{
			return this;
		}
	}

	sealed internal class XmlStreamPersister: IPersistBase
	{
		private System.IO.TextWriter writer;
		private PersFlags flags;
		private int fileContents;
		private string path;
		/// <summary>
		/// Holds tabs and opening tags not yet written, so that empty elements can be dropped or
		/// made self-closing.
		/// </summary>
		private StringBuilder indenting;
		private int indentLevel;
		private int fileVersion;
		private CultureInfo culture;
		private string name;
		private ElementStack stack;

		public XmlStreamPersister(Stream stream, CultureInfo culture)
		{
			writer = new StreamWriter(stream, Encoding.UTF8);
			flags = PersFlags.User | PersFlags.FullName;

			indenting = new StringBuilder(256);

			this.culture = culture != null ? culture : CultureInfo.CurrentCulture;

			stack = new ElementStack();
		}

		//
		// IPersist
		//

		public bool Start(object obj, string name, PersFlags flags)
		{
			this.name = name;
			writer.WriteLine("<?xml version=\"1.0\" encoding=\"UTF-8\"?>");
			// The root tag goes straight to the stream and raises the indent by one for the
			// children; Dispose undoes both steps.
			writer.WriteLine("<{0}>", this.name);
			indentLevel++;
			stack.Clear();
			return true;
		}

		private void WriteLineInd(string value, params object[] args)
		{
			StringBuilder b = new StringBuilder();
			b.Append('\t', indentLevel);
			writer.Write(b);
			// Text without args is written as is, so braces already in it, such as a point's
			// {X=3,Y=4}, are not read as format placeholders.
			if (args == null || args.Length == 0)
				writer.WriteLine(value);
			else
				writer.WriteLine(value, args);
		}

		private bool OnSerialize(string name, object value, object defaultValue)
		{
			if (value == null)
				return false;

			// Values equal to their default are not written: an int 0 with default 0 produces
			// nothing.
			if (value.Equals(defaultValue))
				return false;

			// Writing a value first writes out every buffered opening tag above it.
			WriteRemainingIndents();

			if (name != null)
			{
				// The tag is the path prefix plus the upper-cased name. Path "FONT" and name
				// "Size" give <FONTSIZE>8.5</FONTSIZE>, with the value converted under the culture
				// and XML-escaped.
				WriteLineInd( string.Format(culture, "<{2}{0}>{1}</{2}{0}>", name.ToUpper(culture), SecurityElement.Escape(Convert.ToString(value, culture)), path));
			} 
			else 
			{
				// With no name, only the escaped text is written, as the body of an element the
				// caller opened.
				WriteLineInd( string.Format(culture, "{0}", SecurityElement.Escape(Convert.ToString(value, culture))));
			}

			return true;
		}

		private void WriteRemainingIndents()
		{
			if (indenting.Length != 0)
			{
				writer.Write(indenting);
				indenting.Length = 0;
			}
		}

		public bool Serialize(string name, ref bool value, bool defaultValue)
		{
			return OnSerialize(name, value, defaultValue);
		}

		bool IPersistBase.Serialize(string name, ref int value, int defaultValue)
		{
			return OnSerialize(name, value, defaultValue);
		}

		bool IPersistBase.Serialize(string name, ref short value, short defaultValue)
		{
			return OnSerialize(name, value, defaultValue);
		}
	
		bool IPersistBase.Serialize(string name, ref double value, double defaultValue)
		{
			return OnSerialize(name, value, defaultValue);
		}

		bool IPersistBase.Serialize(string name, ref float value, float defaultValue)
		{
			return OnSerialize(name, value, defaultValue);
		}

		public bool Serialize(string name, ref string value)
		{
			return OnSerialize(name, value, null);
		}
		
		bool IPersistBase.Serialize(string name, ref Color color)
		{
			if (color.IsEmpty)
				return false;

			if (!color.IsNamedColor)
				return OnSerialize(name, "#" + color.Name, null);

			return OnSerialize(name, color.Name, null);
		}
		
		bool IPersistBase.Serialize(string name, ref Point point)
		{
			// The point (0,0) counts as absent; any other point is written through Point.ToString.
			if (point.IsEmpty)
				return false;

			return OnSerialize(name, point.ToString(), null);
		}

		bool IPersistBase.Serialize(string name, ref Image image)
		{
			return false;
		}
		
		bool IPersistBase.Serialize(string path, ref Font font)
		{
			if (font == null)
				return false;

			// The buffer length is kept so the font's opening tag can be cut off again if every
			// property equals its default.
			int len = indenting.Length;
			indenting.Append((char) 9, indentLevel ++);
			path = path.ToUpper(culture);
			indenting.Append( string.Format(culture, "<{0}>\r\n", path));

			string name = font.Name;
			float size = font.Size;
			bool bold = font.Bold;
			bool italic = font.Italic;
			bool underline = font.Underline;
			bool strikeout = font.Strikeout;

			OnSerialize("Name", name, "Arial");
			// Size is widened to double so that Equals can match the double default 8.0d; a boxed
			// float never equals a boxed double.
			OnSerialize("Size", (double)size, 8.0d);
			OnSerialize("Bold", bold, false);
			OnSerialize("Italic", italic, false);
			OnSerialize("Underline", underline, false);
			OnSerialize("Strikeout", strikeout, false);

			indentLevel --;
			
			// A non-empty buffer means nothing was written, so it is cut back to len. Otherwise
			// the opening tag was written out and needs its closing tag.
			if (indenting.Length != 0)
				indenting.Length = len;
			else
				WriteLineInd("</{0}>", path);
			
			return true;
		}

		public Enum SerializeEnum(string name, Enum value, Enum defaultValue)
		{
			OnSerialize(name, value, defaultValue);
			return value;
		}
		
		Enum IPersistBase.Serialize(string name, Enum value, Enum defaultValue)
		{
			return SerializeEnum(name, value, defaultValue);
		}

		public object Serialize(string name, object value, string typeName, ObjFlags flags)
		{
			return OnSerialize(name, value, typeName, null, flags);
		}

		PersFlags IPersistBase.Flags
		{
			get
			{
				return flags;
			}
			set
			{
				flags = value;
			}
		}
		int IPersistBase.FileContents
		{
			get
			{
				return fileContents;
			}
			set
			{
				fileContents = value;
			}
		}
		int IPersistBase.FileVersion
		{
			get
			{
				return fileVersion;
			}
			set
			{
				fileVersion = value;
			}
		}
		CultureInfo IPersistBase.Culture
		{
			get
			{
				return culture;
			}
			set
			{
				culture = value;
			}
		}
		public void Dispose()
		{
			// Closes the root element opened by Start and flushes the writer; the stream itself is
			// left open here.
			indentLevel --;
			writer.WriteLine("</{0}>", name);
			writer.Flush();
		}

		public bool CanSerialize(string path) 
		{
			return true;
		}
		
		System.EventHandler IPersistBase.CreateObjectDelegate 
		{
			get 
			{
				return null;
			}
			set 
			{
			}
		}

		public bool OpenElement(string name)
		{
			return OpenElement(name, string.Empty);
		}

		private bool OpenElement(string name, string attribs)
		{
			if (attribs == null)
				attribs = string.Empty;

			name = name.ToUpper();
			// Tabs for the current depth and then the opening tag go into the pending buffer, not
			// the stream, and the depth then rises for the children.
			indenting.Append((char) 9, indentLevel ++);
			string result = string.Format(culture, "<{0}{1}>\r\n", name, attribs);
			indenting.Append(result);

			// The element keeps its markup so that CloseElement can cut it out of the buffer
			// again.
			stack.Push(new ElementInfo(name, result));
			return true;
		}

		public void CloseElement()
		{
			CloseElement(true);
		}

		private bool CloseElement(bool force)
		{
			ElementInfo elem;

			elem = stack.Pop();

			-- indentLevel;

			// An empty buffer means the opening tag was already written, so a normal closing tag
			// follows.
			if (indenting.Length == 0)
			{
				WriteLineInd("</{0}>", elem.name);

				return true;
			}

			if (!force)
			{
				// The empty element is kept as self-closing: inserting '/' three characters from
				// the end turns <ITEM>\r\n into <ITEM/>\r\n, which is then written.
				indenting.Insert(indenting.Length-3, '/');
				WriteRemainingIndents();

				return true;
			}

			// The element is dropped with its tabs. Opened at depth 2, it appended 2 tabs; after
			// the decrement indentLevel is 2 again, so the markup length plus 2 characters are
			// removed.
			indenting.Length -= elem.markup.Length + indentLevel;

			return false;
		}

		private object OnSerialize(string name, object value, string typeName, string attribs, ObjFlags flags)
		{
			if (value == null)
				return null;

			bool wroteElement = false;

			if (name != null)
				name = name.ToUpper(culture);

			// A named object gets its own element unless PrefixName or NoName is set. With
			// PrefixName, its members go into the parent element with the name as a tag prefix.
			if (name != null && (flags & (ObjFlags.PrefixName | ObjFlags.NoName)) == 0)
			{
				if (attribs == null)
					attribs = string.Empty;

				// Unless a type name is given or NoType is set, a type attribute records the
				// runtime type. With External and a type from another assembly, the assembly name
				// is added too.
				if (typeName == null && (flags & ObjFlags.NoType) == 0)
				{
					Type t = value.GetType();
					Assembly assembly = t.Assembly;

					if ((flags & ObjFlags.External) != 0 && assembly != GetType().Assembly)
						attribs += string.Format(culture, " type=\"{0}\" assembly=\"{1}\"", t.ToString(), ShortenAssemblyName(assembly));
					else
						attribs += string.Format(culture, " type=\"{0}\"", t.ToString());
				}

				OpenElement(name, attribs);
				wroteElement = true;
			}

			IPersistable persistable = value as IPersistable;

			if (persistable != null)
			{
				string savedPath = null;

				if ((flags & ObjFlags.PrefixName) != 0)
				{
					savedPath = path;

					if (path == null)
						path = name;
					else
						path += name;
				}

				// The object writes its own members through this persister, and path is restored
				// afterwards so the prefix covers only those members.
				persistable.Serialize(true, this);

				if ((flags & ObjFlags.PrefixName) != 0)
					path = savedPath;
			}

			if ((flags & (ObjFlags.Collection | ObjFlags.Array)) != 0)
				ConvertToString(value, typeName, flags);

			if (wroteElement)
				CloseElement((flags & ObjFlags.External) == 0);

			return value;
		}

		private void ConvertToString(object value, string typeName, ObjFlags flags)
		{
			IEnumerable enumerable = value as IEnumerable;
			IListPersist listPersist = value as IListPersist;
			ObjFlags itemFlags = 0;

			// Items carry a type attribute only when ItemType is set.
			if ((flags & ObjFlags.ItemType) == 0)
				itemFlags = ObjFlags.NoType;

			if (enumerable == null)
				return;

			string[] indexNames = null;
			int indexCount = 0;

			if (listPersist != null)
				indexCount = listPersist.GetIndexes(out indexNames);

			int index = 0;

			foreach (object item in enumerable)
			{
				if (item != null)
				{
					object itemValue = item;
					Type itemType = item.GetType();
					StringBuilder b = new StringBuilder();

					if (listPersist != null)
					{
						int[] itemIndexes;

						listPersist.EnumeratedItemToIndex(item, out itemIndexes, out itemValue);

						for (int i = 0; i < indexCount; i ++)
						{
							int itemIndex = itemIndexes != null ? itemIndexes[i] : index;
							b.Append(string.Format(culture, " {0}=\"{1}\"", indexNames[i], itemIndex));
						}

						OnSerialize("ITEM", itemValue, null, b.ToString(), itemFlags);
					}
					else
					{
						// Arrays record each item's position as an index attribute.
						if ((flags & ObjFlags.Array) != 0)
							b.Append(string.Format(culture, " index=\"{0}\"", index));

						// Simple-type items are turned into text by their TypeConverter and
						// written as the ITEM body; any other item is written as a nested object.
						if (TypeResolver.IsSimpleType(itemType))
						{
							TypeConverter converter = TypeDescriptor.GetConverter(itemType);
							OpenElement("ITEM", b.ToString());
							OnSerialize(null, converter.ConvertTo(null, culture, itemValue, typeof(string)), null);
							CloseElement(false);
						}
						else
						{
							OnSerialize("ITEM", itemValue, null, b.ToString(), itemFlags);
						}
					}
				}

				// The position counts null items as well, so a skipped entry still moves later
				// indexes on.
				index ++;
			}
		}

		private string ShortenAssemblyName(Assembly assembly)
		{
			// Full assembly names are used while PersFlags.FullName is set, which the constructor
			// turns on.
			return TypeResolver.GetAssemblyName(assembly, ((this.flags & PersFlags.FullName)!=0) );
		}

		/// <summary>
		/// Keeps open elements in order, so each CloseElement knows which tag and which buffered
		/// markup to undo.
		/// </summary>
		private class ElementStack
		{
			private System.Collections.Stack stack;

			public ElementStack()
			{
				stack = new System.Collections.Stack();
			}

			public void Push(ElementInfo elem)
			{
				stack.Push(elem);
			}
			
			public ElementInfo Pop()
			{
				return (ElementInfo)stack.Pop();
			}

			public void Clear()
			{
				stack.Clear();
			}
		}

		private class ElementInfo
		{
			public string name;
			public string markup;

			public ElementInfo(string name, string markup)
			{
				this.name = name;
				this.markup = markup;
			}
		}
	}
}
