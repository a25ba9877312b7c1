/*
 * Exposes any object as an IExternalDesigner by forwarding each interface member, through
 * Type.InvokeMember, to the public member of the same name on the wrapped object. The wrapped type
 * does not have to implement the interface. A missing member, or a result of the wrong type,
 * surfaces as an exception at the call.
 */
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Reflection;
using System.Windows.Forms;

namespace DravoTec.Designer
{
	internal sealed class ReflectiveExternalDesigner : IExternalDesigner
	{
		/// <summary>
		/// The wrapped object. It is set once in the constructor and used for every late-bound
		/// call.
		/// </summary>
		private object _target;

		public ReflectiveExternalDesigner(object obj)
		{
			this._target = obj;
		}

		DesignerVerbCollection IExternalDesigner.Verbs
		{
			get
			{
				return (DesignerVerbCollection)this._target.GetType().InvokeMember("Verbs",
					BindingFlags.GetProperty,
					null,
					this._target,
					null);
			}
		}

		IComponent IExternalDesigner.Component
		{
			get
			{
				return (IComponent)this._target.GetType().InvokeMember("Component",
					BindingFlags.GetProperty,
					null,
					this._target,
					null);
			}
			set
			{
				this._target.GetType().InvokeMember("Component",
					BindingFlags.SetProperty,
					null,
					this._target,
					new object[] { value });
			}
		}

		ComponentDesigner IExternalDesigner.Designer
		{
			get
			{
				return (ComponentDesigner)this._target.GetType().InvokeMember("Designer",
					BindingFlags.GetProperty,
					null,
					this._target,
					null);
			}
			set
			{
				this._target.GetType().InvokeMember("Designer",
					BindingFlags.SetProperty,
					null,
					this._target,
					new object[] { value });
			}
		}

		/// <summary>
		/// The list is passed through unchanged as the single argument.
		/// </summary>
		DesignerActionListCollection IExternalDesigner.GetActionLists(IList hostComponents)
		{
			return (DesignerActionListCollection)this._target.GetType().InvokeMember("GetActionLists",
				BindingFlags.InvokeMethod,
				null,
				this._target,
				new object[] { hostComponents });
		}
		/// <summary>
		/// An empty argument array binds to a parameterless RefreshActionList on the target.
		/// </summary>
		void IExternalDesigner.RefreshActionList()
		{
			this._target.GetType().InvokeMember("RefreshActionList",
				BindingFlags.InvokeMethod,
				null,
				this._target,
				new object[] { } );
		}
}
}
