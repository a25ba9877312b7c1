/*
 * PersistenceSerializer satisfies IPersistBase without producing any output. Most typed Serialize
 * overloads overwrite the ref value with the supplied default or an empty value, and Start,
 * OpenElement and CanSerialize always report success. The object overload walks an object graph:
 * it recurses into collection items, records each object in an ObjectRegistry keyed by hash code,
 * then lets IPersistable objects push their members back through this same instance.
 * PersistenceBase holds the same settings state with plain accessors, plus a lookup from TypeCode
 * to Type.
 */
using System;

using System.Drawing;

using System.Collections;

using System.IO;



using System.Globalization;

using System.Collections.Generic;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer
{
    internal sealed class PersistenceSerializer : IPersistBase
    {
        PersFlags flags;
        int fileContents, fileVersion;
        CultureInfo culture;
        /// <summary>
        /// Maps hash codes to objects already visited by Serialize(object...); it lives as long as
        /// this serializer, so a later call with an equal hash returns the earlier object.
        /// </summary>
        ObjectRegistry registry;
        internal PersistenceSerializer(PersFlags flags)
        {
            // The Culture setter ignores assignments, so the invariant culture set here stays for
            // the serializer's lifetime.
            culture = CultureInfo.InvariantCulture;
            this.flags = flags;
            registry = new ObjectRegistry(null, new System.Runtime.Serialization.StreamingContext());
        }

        /// <summary>
        /// The incoming value is discarded. With value true and defaultValue false, value ends as
        /// false and the call still returns true.
        /// </summary>
        public bool Serialize(string name, ref bool value, bool defaultValue)
        {
            value = defaultValue;
            return true;
        }

        bool IPersistBase.Serialize(string name, ref Int32 value, Int32 defaultValue)
        {
            value = defaultValue;
            return true;
        }

        bool IPersistBase.Serialize(string name, ref Int16 value, Int16 defaultValue)
        {
            value = defaultValue;
            return true;
        }

        bool IPersistBase.Serialize(string name, ref double value, double defaultValue)
        {
            value = defaultValue;
            return true;
        }

        bool IPersistBase.Serialize(string name, ref float value, float defaultValue)
        {
            value = defaultValue;
            return true;
        }

        /// <summary>
        /// There is no default parameter for strings. Without KeepOldValues the string becomes
        /// null; with the flag set, the caller's string is left as it was.
        /// </summary>
        public bool Serialize(string name, ref string value)
        {
            if ((flags & PersFlags.KeepOldValues) == 0)
                value = null;
            return true;
        }

        bool IPersistBase.Serialize(string name, ref Color value) {
            value = Color.Empty;
            return true;
        }

        bool IPersistBase.Serialize(string name, ref Point value) {
            value = Point.Empty;
            return true;
        }

        bool IPersistBase.Serialize(string name, ref Font value) {
            value = null;
            return true;
        }

        /// <summary>
        /// Unlike the Font overload, which nulls its value, the Image passed in is left untouched.
        /// </summary>
        bool IPersistBase.Serialize(string name, ref Image value) {
            return true;
        }

        /// <summary>
        /// Always returns defaultValue whatever value is passed; the explicit interface overload
        /// below forwards here.
        /// </summary>
        public Enum SerializeEnum(String name, Enum value, Enum defaultValue)
        {
            return defaultValue;
        }

        System.Enum IPersistBase.Serialize(string name, Enum value, Enum defaultValue) {
            return this.SerializeEnum(name, value, defaultValue);
        }

        public object Serialize(string name, object value, string typeName, ObjFlags objFlags) {
            // A null value is returned at once and never registered or recursed into.
            if (value == null)
                return null;
            // Identity is by GetHashCode alone, so any object whose hash matches an earlier one
            // gets the earlier object back and is not walked again.
            object existing = registry.GetObject(value.GetHashCode());
            if (existing != null)
                return existing;
            // Items are walked with ObjFlags.None and no type name, so nested collections inside
            // an item are not expanded as collections.
            if ((objFlags & ObjFlags.Collection) != 0) {
                IEnumerable items = value as IEnumerable;
                if (items != null)
                    foreach (object item in items)
                        Serialize(name, item, null, ObjFlags.None);
            }
            // Registration comes before the IPersistable callback, so members that refer back to
            // this object find it in the registry and return early instead of recursing.
            registry.SetObject(value, value.GetHashCode());
            IPersistable persistable = value as IPersistable;
            if (persistable != null) {
                persistable.Serialize (false, this);
            }
            return value;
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

        /// <summary>
        /// Assignments are dropped by the empty setter; reads always return the invariant culture
        /// set in the constructor.
        /// </summary>
        CultureInfo IPersistBase.Culture
        {
            get
            {
                return culture;
            }
            set
            {
            }
        }

        /// <summary>
        /// Ignores target, name and startFlags; nothing is set up, so no prior call is required
        /// before the Serialize overloads.
        /// </summary>
        public bool Start(object target, string name, PersFlags startFlags)
        {
            return true;
        }

        public void Dispose()
        {
        }

        public bool CanSerialize(string name)
        {
            return true;
        }

        /// <summary>
        /// Always reports no handler, and assignments are discarded.
        /// </summary>
        EventHandler IPersistBase.CreateObjectDelegate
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
            return true;
        }

        public void CloseElement()
        {
        }
    }

    /// <summary>
    /// Keeps the settings state that a persistence implementation exposes, with plain get/set
    /// accessors and element methods that do nothing.
    /// </summary>
    internal class PersistenceBase
    {
        protected PersFlags flags;
        protected System.Runtime.Serialization.StreamingContext context;
        protected int fileContents;
        protected int fileVersion;
        protected System.Globalization.CultureInfo culture;
        protected EventHandler createObjectDelegate;

        protected const Int64 DefaultLongValue = 0;

        /// <summary>
        /// Only the nine listed codes map to a Type; any other code, such as String or Single,
        /// yields null.
        /// </summary>
        protected static Type GetTypeFromTypeCode(TypeCode typeCode)
        {
            switch (typeCode)
            {
                case TypeCode.Boolean:
                    return typeof(System.Boolean);
                case TypeCode.Int16:
                    return typeof(System.Int16);
                case TypeCode.Int32:
                    return typeof(System.Int32);
                case TypeCode.Decimal:
                    return typeof(System.Decimal);
                case TypeCode.Double:
                    return typeof(System.Double);
                case TypeCode.Int64:
                    return typeof(System.Int64);
                case TypeCode.Char:
                    return typeof(System.Char);
                case TypeCode.Byte:
                    return typeof(System.Byte);
                case TypeCode.DateTime:
                    return typeof(System.DateTime);
            }
            return null;
        }

        public PersistenceBase()
        {
            // The streaming context is marked as file-based storage.
            this.context = new System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.File);
            this.culture = CultureInfo.InvariantCulture;
        }

        public PersFlags Flags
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

        public int FileContents
        {
            get
            {
                return this.fileContents;
            }
            set
            {
                this.fileContents = value;
            }
        }

        public int FileVersion
        {
            get
            {
                return this.fileVersion;
            }
            set
            {
                this.fileVersion = value;
            }
        }

        public System.Globalization.CultureInfo Culture
        {
            get
            {
                return this.culture;
            }
            // The empty setter keeps culture at InvariantCulture, as in PersistenceSerializer.
            set
            {
            }
        }

        public EventHandler CreateObjectDelegate
        {
            get
            {
                return this.createObjectDelegate;
            }
            set
            {
                this.createObjectDelegate = value;
            }
        }

        /// <summary>
        /// Always succeeds without tracking nesting, so CloseElement has no state to unwind.
        /// </summary>
        public bool OpenElement(string name)
        {
            return true;
        }

        public void CloseElement()
        {
        }
    }
}
