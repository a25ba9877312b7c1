/*
 * Supplies the property list a property grid shows for objects deriving from this class. At run
 * time it replaces the reflected properties with an ordered subset named in the "Commands"
 * resources, each wrapped in a CustomPropertyDescriptor. At design time, where IsRunTime stays
 * false, reflected properties pass through unchanged. The list is built on the first GetProperties
 * call and reused afterwards.
 */
namespace DravoTec.WinForms.Financial
{
    using System;
    using System.Reflection;
    using System.ComponentModel;
    using Microsoft.Win32;
    using DravoTec.WinForms.Internal;

    [ToolboxItem(false)]
    public class PropertyGridCustomizer : System.ComponentModel.ICustomTypeDescriptor
    {
        /// <summary>
        /// Built on the first GetProperties call and then returned for every later call, whatever
        /// attributes those calls pass.
        /// </summary>
        private PropertyDescriptorCollection collection = null;
        private LocalizedResources sr = null;

        #region ICustomTypeDescriptor Members

        /// <summary>
        /// These members pass true for noCustomTypeDesc, so TypeDescriptor reflects on the type
        /// directly instead of calling back into this descriptor.
        /// </summary>
        public string GetClassName()
        {
            return TypeDescriptor.GetClassName(this, true);
        }

        public AttributeCollection GetAttributes()
        {
            return TypeDescriptor.GetAttributes(this, true);
        }

        public string GetComponentName()
        {
            return TypeDescriptor.GetComponentName(this, true);
        }

        public TypeConverter GetConverter()
        {
            return TypeDescriptor.GetConverter(this, true);
        }

        public EventDescriptor GetDefaultEvent()
        {
            return TypeDescriptor.GetDefaultEvent(this, true);
        }

        public PropertyDescriptor GetDefaultProperty()
        {
            return TypeDescriptor.GetDefaultProperty(this, true);
        }

        public object GetEditor(Type editorBaseType)
        {
            return TypeDescriptor.GetEditor(this, editorBaseType, true);
        }

        public EventDescriptorCollection GetEvents(Attribute[] attributes)
        {
            return TypeDescriptor.GetEvents(this, attributes, true);
        }

        public EventDescriptorCollection GetEvents()
        {
            return TypeDescriptor.GetEvents(this, true);
        }

        public PropertyDescriptorCollection GetProperties(Attribute[] attributes)
        {
            Initialize(attributes);
            return collection;
        }

        public PropertyDescriptorCollection GetProperties()
        {
            Initialize(null);
            return collection;
        }

        private PropertyDescriptorCollection GetPropsHelper(Attribute[] attrs)
        {
            if (attrs == null)
            {
                return TypeDescriptor.GetProperties(this, true);
            }
            else
            {
                return TypeDescriptor.GetProperties(this, attrs, true);
            }
        }

        /// <summary>
        /// Walks from the runtime type up through its base types, reading "&lt;TypeName&gt;.Num";
        /// the first value that parses wins, and oType is left at the type that supplied it. For
        /// example, Foo with no Foo.Num whose base Bar has Bar.Num = 3 returns 3 with oType Bar.
        /// With no entry it returns 0 and oType ends null. It needs sr loaded.
        /// </summary>
        private int TagID(out Type oType)
        {
            int num = 0;
            oType = base.GetType();
            while (oType != null)
            {
                String sNum = this.sr.GetString(oType.Name + ".Num");
                if (!String.IsNullOrEmpty(sNum))
                    if (Int32.TryParse(sNum, out num))
                        return num;
                oType = oType.BaseType;
            }
            return 0;
        }

        private void Initialize(Attribute[] attrs)
        {
            // Resources are loaded only at run time, and before TagID reads them.
            if (IsRunTime && this.sr == null)
            {
                this.sr = new LocalizedResources();
                this.sr.GetResourceSet("Commands", null);
            }
            if (this.collection == null)
            {
                this.collection = this.GetPropsHelper(attrs);
                if (IsRunTime)
                {
                    Type oType;
                    int num = this.TagID(out oType);
                    if (num > 0)
                    {
                        PropertyDescriptorCollection tmp = this.collection;
                        this.collection = new PropertyDescriptorCollection(null);
                        string oTypeName = oType.Name;
                        // Reads keys <TypeName>.0 through <TypeName>.(num-1). For num 3, the grid
                        // shows the properties named by Bar.0, Bar.1 and Bar.2, in that order. A
                        // value containing a dot is skipped.
                        for (int i = 0; i < num; i++)
                        {
                            String propKey = this.sr.GetString(oTypeName + "." + i);
                            if (propKey.IndexOf(".") == -1)
                            {
                                this.collection.Add(new CustomPropertyDescriptor(tmp[propKey], oTypeName, this.sr));
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Every descriptor reads and writes its value on this object.
        /// </summary>
        public object GetPropertyOwner(PropertyDescriptor pd)
        {
            return this;
        }


        /// <summary>
        /// False here, so the base class shows plain reflected properties; a subclass returns true
        /// to switch on the resource-driven list.
        /// </summary>
        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual bool IsRunTime
        {
            get
            {
                return false;
            }
        }

        #endregion
    }
}
