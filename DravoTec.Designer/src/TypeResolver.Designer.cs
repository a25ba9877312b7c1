using System;

using System.ComponentModel.Design;

using System.Reflection;


using System.ComponentModel.Design.Serialization;

using System.Windows.Forms;



using DravoTec.Designer.Internal;


using System.Drawing;

namespace DravoTec.Designer
{
    internal sealed class TypeResolver
    {
        private TypeResolver()
        {
        }

        // The serialization assembly may not contain array types such as "System.Int32[]".
        public static Type ResolveType(Assembly assembly, string typeName) {
            Type type = assembly.GetType(typeName);
            if (type == null)
            {
                if (typeName.EndsWith ("[]")) {
                    if (typeName.StartsWith("System.")) {
                        typeName = typeName.Substring (7, typeName.Length - 9);
                        if (typeName == "Int32")
                            return typeof(int[]);
                        else if (typeName == "Double")
                            return typeof(double[]);
                    }
                }
            }
            return type;
        }

        public static object CreateSerializedObject(Type type, EventHandler createHandler, Assembly assembly) {
            if (createHandler != null)
            {
                CreateSerializedObjectEventArgs args = new CreateSerializedObjectEventArgs(type, assembly);
                createHandler(null, args);
                if (args.Object != null)
                    return args.Object;
            }

            ConstructorInfo constructor = type.GetConstructor(BindingFlags.Public | BindingFlags.Instance,
                null, System.Type.EmptyTypes, null);
            if (constructor != null)
                return constructor.Invoke(null);

            string typeName = type.FullName;
            if (!typeName.EndsWith ("[]"))
                return null;

            typeName = typeName.Substring (0, typeName.Length - 2);
            if (typeName.StartsWith ("System.")) {
                if (typeName == "System.Int32")
                    return new int[0];
                else if (typeName == "System.Double")
                    return new double[0];
            }

            Type elementType = type.Assembly.GetType (typeName);
            if (elementType == null)
                return null;

            return Array.CreateInstance (elementType, 0);
        }

        public static Assembly LoadAssembly(string assemblyName, bool partialName)
        {
            return Assembly.Load(assemblyName);
        }

        public static string GetAssemblyName(Assembly assembly, bool fullName)
        {
            return assembly.FullName;
        }

        public static string GetStringValue(string value)
        {
            return value;
        }

        public static System.Type ResolveTypeOrDefault(System.Type type, object context, System.Reflection.Assembly assembly, string assemblyName, string typeName)
        {
            return type;
        }

        public static void ThrowTypeLoadException(Type type) {
            throw new TypeLoadException(type.ToString());
        }

        internal static bool ClearCollection(object collection)
        {
            System.Collections.IList list = collection as System.Collections.IList;
            if (list != null)
            {
                list.Clear ();
                return true;
            }
            MethodInfo clearMethod = collection.GetType().GetMethod("Clear");
            if (clearMethod == null)
                return false;
            clearMethod.Invoke(collection, BindingFlags.Default, null, new object[0], null);
            return true;
        }

        internal static bool AddToCollection(object collection, object item)
        {
            System.Collections.IList list = collection as System.Collections.IList;
            if (list != null) {
                list.Add (item);
                return true;
            }
            MethodInfo addMethod = collection.GetType().GetMethod("Add");
            if (addMethod == null)
                return false;
            addMethod.Invoke(collection, BindingFlags.Default, null, new object[1] { item }, null);
            return true;
        }

        internal static string PlatformName()
        {
            return "WinForms";
        }

        internal static bool IsSimpleType(Type type)
        {
            return type.IsPrimitive || type == typeof(Point) || type == typeof(Color);
        }
    }
}
