using System;
using System.Collections;
using System.Globalization;
using System.ComponentModel;
using System.Reflection;
using System.Drawing;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer
{
	internal abstract class ElementPersistenceBase : IPersistBase
	{
		/// <summary>
		/// Current assembly.
		/// </summary>
		Assembly curAsm;

		/// <summary>
		/// Initial assembly.
		/// </summary>
		Assembly initAsm;

		/// <summary>
		/// Application namespace.
		/// </summary>
		string ns;

		/// <summary>
		/// Assemblies stack.
		/// </summary>
		Stack assemblyStack;

		PersFlags Flags;
		int FileContents;
		int FileVersion;
		EventHandler createObjectDelegate;

		PersistenceSerializer resetter;
		CultureInfo culture;

		string elementPath;
		Stack openElements;
		ArrayList ids;

		#region Abstract methods
		protected abstract string ReadValue(string name);
		protected abstract object EncodeObject(object elem);
		protected abstract void ReleaseObject(object elem);
		protected abstract string GetItemName(object elem);
		protected abstract object DecodeObject(string name);
		protected abstract void FinishItem(object elem);
		protected abstract string GetAttribute(string name);
		protected abstract IEnumerable EnumerateChildren();
		#endregion

		protected ElementPersistenceBase() : this(null, null)
		{			
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="element">Element.</param>
		/// <param name="culture">Culture.</param>
		protected ElementPersistenceBase(object element, CultureInfo culture)
		{
			if (culture == null) 
				this.culture = CultureInfo.CurrentCulture; 			
			else 
				this.culture = culture;

			if (element != null)
			{
				Type type = element.GetType();
				ns = type.Namespace;
				ns += ".";
				curAsm = type.Assembly;
				initAsm = curAsm;
			}

			Flags = PersFlags.KeepOldValues | PersFlags.User;
			this.openElements = new Stack();
			this.ids = new ArrayList();
			this.assemblyStack = new Stack();
		}


		#region IPersistBase Members
		/// <summary>
		/// Start method. 
		/// </summary>
		/// <returns>Always true.</returns>
		public virtual bool Start(object target, string name, PersFlags flags)
		{
			this.ids.Clear();
			return true;
		}

		/// <summary>
		/// Finishes the opened elements.
		/// </summary>
		public virtual void FlushElements()
		{
			foreach (object elem in this.openElements)
			{
				if (elem != null)
					FinishItem(elem);
			}
		}
		#endregion

		/// <summary>
		/// Dispose method.
		/// </summary>
		public void Dispose()
		{
			FlushElements();
		}

		protected string GetElementPath()
		{
			return elementPath;
		}

		protected void SetElementPath(string value)
		{
			elementPath = value;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element name.</param>
		/// <param name="value">Bool value.</param>
		/// <param name="defValue">Default value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		public bool Serialize(string name, ref bool value, bool defValue)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = defValue;
					return false;
				}
				else
					return false;
			else
				DateTimeHelper.ParseBoolean(lastRes, out value);

			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Integer value.</param>
		/// <param name="defVal">Default value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		bool IPersistBase.Serialize(string name, ref int value, int defVal)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = defVal;
					return false;
				}
				else
					return false;
			else
				value = int.Parse(lastRes, culture);

			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Short value.</param>
		/// <param name="defVal">Default value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		bool IPersistBase.Serialize(string name, ref short value, short defVal)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = defVal;
					return false;
				}
				else
					return false;
			else
				value = short.Parse(lastRes, culture);

			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Double value.</param>
		/// <param name="defVal">Default value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		bool IPersistBase.Serialize(string name, ref double value, double defVal)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = defVal;
					return false;
				}
				else
					return false;
			else
				value = double.Parse(lastRes, culture);

			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Float value.</param>
		/// <param name="defVal">Default value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		bool IPersistBase.Serialize(string name, ref float value, float defVal)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = defVal;
					return false;
				}
				else
					return false;
			else
				value = float.Parse(lastRes, culture);

			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">String value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		public bool Serialize(string name, ref string value)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = null;
					return false;
				}
				else
					return false;

			value = lastRes;
			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Color value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		bool IPersistBase.Serialize(string name, ref Color value)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = Color.Empty;
					return false;
				}
				else
					return false;

			value = DateTimeHelper.ParseColor(lastRes);
			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Point value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		bool IPersistBase.Serialize(string name, ref Point value)
		{
			string lastRes = ReadValue(name);
			if (lastRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
				{
					value = Point.Empty;
					return false;
				}
				else
					return false;

			value = DateTimeHelper.ParsePoint(lastRes);
			return true;
		}

		/// <summary>
		/// Serialize method.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Image value.</param>
		/// <returns>Always false.</returns>
		bool IPersistBase.Serialize(string name, ref Image value)
		{
			string filename = null;
			// get string content
			if (Serialize(name, ref filename))
			{
				if (value != null)
					value.Dispose();
				// load image from file
				value = Image.FromFile(filename);
			}

			return false;
		}

		/// <summary>
		/// 'serialize' font
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Font value.</param>
		/// <returns>True, if value was serialized. Otherwise false.</returns>
		bool IPersistBase.Serialize(string name, ref Font value)
		{
			if (OpenElement(name) == false)
				return false;

			float size = 8;
			string fontName = null;

			bool bold = false;
			bool italic = false;
			bool underline = false;
			bool strike = false;

			FontStyle fs = FontStyle.Regular;

			if (value != null)
			{
				fontName = value.Name;
				bold = value.Bold;
				underline = value.Underline;
				strike = value.Strikeout;
				size = value.Size;
			}

			((IPersistBase)this).Serialize("Size", ref size, 8f);
			Serialize("Bold", ref bold, false);
			Serialize("Italic", ref italic, false);
			Serialize("Underline", ref underline, false);
			Serialize("Strikeout", ref strike, false);

			Serialize("Name", ref fontName);

			if (bold == true) fs |= FontStyle.Bold;
			if (italic == true) fs |= FontStyle.Italic;
			if (underline == true) fs |= FontStyle.Underline;
			if (strike == true) fs |= FontStyle.Strikeout;

			if (fontName == null) fontName = "Arial";

			value = new Font(fontName, size, fs, GraphicsUnit.Point);

			CloseElement();
			return true;
		}

		/// <summary>
		/// Serialize method for enum objects.
		/// </summary>
		/// <param name="name">Element Name.</param>
		/// <param name="value">Enum value.</param>
		/// <param name="defVal">Default value.</param>
		/// <returns>The read value, or the current or default value when missing.</returns>
		public Enum PersistEnum(string name, Enum value, Enum defVal)
		{
			string basicRes = ReadValue(name);

			if (basicRes == null)
				if ((Flags & PersFlags.KeepOldValues) == 0)
					return defVal;
				else
					return value;

			return (Enum)Enum.Parse(value.GetType(), basicRes, true);
		}

		Enum IPersistBase.Serialize(string name, Enum value, Enum defValue)
		{
			return this.PersistEnum(name, value, defValue);
		}

		/// <summary>
		/// 'serialize' method editor
		/// </summary>
		/// <param name="name">element name</param>
		/// <param name="value">unknown object</param>
		/// <param name="type">type name</param>		
		public object Serialize(string name, object value, string type, ObjFlags flags)
		{
			return GenericSerialize(name, value, type, flags);
		}

		PersFlags IPersistBase.Flags
		{
			get { return Flags; }
			set { Flags = value; }
		}

		int IPersistBase.FileContents
		{
			get { return FileContents; }
			set { FileContents = value; }
		}

		int IPersistBase.FileVersion
		{
			get { return FileVersion; }
			set { FileVersion = value; }
		}

		CultureInfo IPersistBase.Culture
		{
			get { return culture; }
			set { culture = value; }
		}

		public bool CanSerialize(string name)
		{
			return (ReadValue(name) != null);
		}

		EventHandler IPersistBase.CreateObjectDelegate
		{
			get { return createObjectDelegate; }
			set { createObjectDelegate = value; }
		}

		/// <summary>
		/// Open element methd.
		/// </summary>
		/// <param name="name">Element name.</param>
		/// <returns>True, if element opened successfully. Otherwise false.</returns>
		public bool OpenElement(string name)
		{
			object elem;
			object res;

			res = DecodeObject(name);
			if (res != null)
			{
				elem = EncodeObject(res);
				if (elem != null)
				{
					this.openElements.Push(elem);
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Close element method.
		/// </summary>
		public void CloseElement()
		{
			ReleaseObject(openElements.Pop());
		}

		#region no collection
		/// <summary>
		/// Decodes the items of a collection element into the given object.
		/// </summary>
		private object DecodeItem(object elem, Type t, ObjFlags flags)
		{
			string tagName;
			string tmp;
			object o;
			object value;
			Type tIndex;

			ObjFlags itemFlags = flags & ObjFlags.External;

			IListPersist l = elem as IListPersist;
			if (l != null)
			{
				string[] indexNames;
				int n = l.GetIndexes(out indexNames);
				int[] indices = new int[n];

				foreach (object child in EnumerateChildren())
				{
					tagName = GetItemName(child);
					if (string.Compare(tagName, "ITEM", true, culture) != 0)
						continue;

					o = EncodeObject(child);
					int dimProbe = 0;
					for (int pindex = 0; pindex < indexNames.Length; pindex++)
					{
						tmp = GetAttribute(indexNames[pindex]);
						if (tmp == null)
							break;
						indices[dimProbe++] = int.Parse(tmp, culture);
					}

					if (dimProbe == n)
					{
						value = l.ItemFromIndex(indices);
						GenericSerialize(null, value, null, itemFlags);
					}

					ReleaseObject(o);
				}

				return elem;
			} // collection

			if (t == null)
				t = elem.GetType();

			if ((flags & ObjFlags.ItemType) != 0)
				tIndex = null;
			else
			{
				PropertyInfo propInfo = t.GetProperty("Item");
				if (propInfo == null)
					return elem;
				tIndex = propInfo.PropertyType;
			}

			TypeResolver.ClearCollection(elem);

			foreach (object child in EnumerateChildren())
			{
				tagName = GetItemName(child);
				if (string.Compare(tagName, "ITEM", true, culture) != 0)
					continue;

				o = EncodeObject(child);
				value = null;

				if (tIndex != null && TypeResolver.IsSimpleType(tIndex))
				{
					TypeConverter dec = TypeDescriptor.GetConverter(tIndex);
					tmp = ReadValue(null);
					value = dec.ConvertFrom(null, culture, tmp);
				}
				else
				{
					if (tIndex != null)
						value = TypeResolver.CreateSerializedObject(tIndex, createObjectDelegate, initAsm);
					value = GenericSerialize(null, value, null, itemFlags);
				}

				if (value != null)
					TypeResolver.AddToCollection(elem, value);

				ReleaseObject(o);
			}

			return elem;
		}


		/// <summary>
		/// Decodes the items of an array element, growing the array when needed.
		/// </summary>
		private object DecodeItem(object elem)
		{
			int maxIndex = -1;
			int item;
			object value;
			ArrayList values;
			ArrayList indexes;

			Array arr = elem as Array;
			if (arr == null)
				return elem;

			Type t = arr.GetType().GetElementType();
			values = new ArrayList();
			indexes = new ArrayList();

			foreach (object current in EnumerateChildren())
			{
				object itemElem = EncodeObject(current);

				try
				{
					item = int.Parse(GetAttribute("index"), culture);
				}
				catch (FormatException)
				{
					item = 0;
				}
				catch (ArgumentNullException)
				{
					item = 0;
				}

				if (item > maxIndex)
					maxIndex = item;

				indexes.Add(item);
				value = null;

				if (TypeResolver.IsSimpleType(t))
				{
					TypeConverter dec = TypeDescriptor.GetConverter(t);
					string tmp = ReadValue(null);
					value = dec.ConvertFrom(null, culture, tmp);
				}
				else
				{
					if (item < arr.Length)
						value = arr.GetValue(item);
					if (value == null)
						value = TypeResolver.CreateSerializedObject(t, createObjectDelegate, initAsm);
					value = GenericSerialize(null, value, null, ObjFlags.NoName);
				}

				values.Add(value);
				ReleaseObject(itemElem);
			}

			if (maxIndex >= arr.Length)
			{
				Array grown = Array.CreateInstance(t, maxIndex + 1);
				arr.CopyTo(grown, 0);
				arr = grown;
				elem = arr;
			}

			int i = 0;
			foreach (object current in values)
			{
				arr.SetValue(current, (int)indexes[i]);
				i++;
			}

			return elem;
		}


		private object GenericSerialize(string name, object value, string oType, ObjFlags flags)
		{
			Type type = null;
			IPersistable p;
			string oldPath;

			bool did = false;
			bool asmPushed = false;

			if ((flags & ObjFlags.Reference) != 0)
			{
				string id = ReadValue(name);
				int i;
				if (int.TryParse(id, out i) == false || i >= ids.Count)
					return value;
				return ids[i];
			}

			if ((flags & (ObjFlags.PrefixName | ObjFlags.NoName)) == 0)
			{
				// When the element is missing, reset the object unless old values are kept
				if (name != null && OpenElement(name) == false)
				{
					if (value != null && (Flags & PersFlags.KeepOldValues) == 0)
					{
						p = value as IPersistable;
						if (p != null)
						{
							if (resetter == null)
								resetter = new PersistenceSerializer(PersFlags.None);
							p.Serialize(false, resetter);
						}
					}

					ids.Add(value);
					return value;
				}

				did = (name != null);
			}

			if (oType != null)
				oType = ns + oType;
			else
			{
				oType = GetAttribute("type");
				string asmName = GetAttribute("assembly");
				if (oType != null && asmName != null)
				{
					assemblyStack.Push(curAsm);
					curAsm = TypeResolver.LoadAssembly(asmName, (Flags & PersFlags.FullName) != 0);
					asmPushed = true;

					if (value != null && value.GetType().FullName != oType)
						value = null;
				}
			}

			bool decode;
			if (value != null && (Flags & PersFlags.KeepOldValues) != 0)
				decode = true;
			else
			{
				decode = false;
				if (oType != null || value != null)
				{
					type = TypeResolver.ResolveType(curAsm, oType);
					if (type != null)
					{
						value = TypeResolver.CreateSerializedObject(type, createObjectDelegate, initAsm);
						decode = (value != null);
					}
				}
			}

			if (decode)
			{
				if ((flags & ObjFlags.Collection) != 0)
					value = this.DecodeItem(value, type, flags);
				else if ((flags & ObjFlags.Array) != 0)
					value = this.DecodeItem(value);

				p = value as IPersistable;
				if (p != null)
				{
					oldPath = null;
					if ((flags & ObjFlags.PrefixName) != 0)
					{
						oldPath = elementPath;
						if (oldPath == null)
							elementPath = name;
						else
							elementPath += name;
					}

					p.Serialize(false, this);

					if ((flags & ObjFlags.PrefixName) != 0)
						elementPath = oldPath;
				}
			}

			if (did == true)
				CloseElement();

			if (asmPushed == true)
				curAsm = (Assembly)assemblyStack.Pop();

			ids.Add(value);
			return value;
		}
		#endregion
	}
}
