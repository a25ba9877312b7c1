/*
 * Designer code serializer that wraps the default object serializer and drops all generated code
 * for a component when any of its statements touches a property path containing GalleryObj.
 * Deserialization passes straight to the default serializer.
 */
using System;
using System.ComponentModel.Design.Serialization;
using System.CodeDom;

namespace DravoTec.WinForms.Financial.Internal
{
	public class FinancialGallerySerializer : CodeDomSerializer
	{
		#region overrides

		public override object Deserialize(IDesignerSerializationManager manager, object codeObject)
		{
			CodeDomSerializer serializer = (CodeDomSerializer)manager.GetSerializer(typeof(object), typeof(CodeDomSerializer));
			return serializer.Deserialize(manager, codeObject);
		}

		public override object Serialize(IDesignerSerializationManager manager, object value)
		{
			CodeDomSerializer serializer = (CodeDomSerializer)manager.GetSerializer(typeof(object), typeof(CodeDomSerializer));
			object bv = serializer.Serialize(manager, value);

			// An assignment is checked by its left side and a method call statement by the object
			// the method is called on; any other statement yields no property.
			if (bv is CodeStatementCollection)
			{
				foreach (CodeStatement cs in (CodeStatementCollection)bv)
				{
					CodeExpression ce = null;
					CodePropertyReferenceExpression prop = null;

					if (cs is CodeAssignStatement)
					{
						CodeAssignStatement assignStatement = (CodeAssignStatement)cs;
						ce = assignStatement.Left;
					}
					else if (cs is CodeExpressionStatement)
					{
						CodeMethodInvokeExpression cmie = ((CodeExpressionStatement)cs).Expression as CodeMethodInvokeExpression;
						if (cmie != null)
						{
							prop = cmie.Method.TargetObject as CodePropertyReferenceExpression;
						}
					}

					if (ce is CodePropertyReferenceExpression)
					{
						prop = (CodePropertyReferenceExpression)ce;
					}

					if (IsOurProperty(prop, "GalleryObj"))
					{
						// One matching statement discards the whole collection, not just that
						// statement.
						return new CodeStatementCollection();
					}
				}

				return bv;
			}

			return bv;
		}

		bool IsOurProperty(CodePropertyReferenceExpression prop, string s)
		{
			if (prop != null)
			{
				if (prop.PropertyName.Equals(s))
				{
					return true;
				}
				else if (prop.TargetObject != null)
				{
					// Walks down nested property references, so this.x.GalleryObj.Color matches;
					// the walk stops at the first target that is not a property reference.
					if (prop.TargetObject is CodePropertyReferenceExpression)
					{
						return IsOurProperty((CodePropertyReferenceExpression)prop.TargetObject, s);
					}
				}
			}

			return false;
		}

		#endregion
	} // FinancialGallerySerializer
}
