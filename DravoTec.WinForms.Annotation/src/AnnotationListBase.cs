using System;
using System.Drawing;
using System.Collections;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// Typed wrapper over CollectionBase; all changes pass through List so the OnInsert, OnRemove
	/// and OnClear hooks run.
	/// </summary>
	public abstract class AnnotationListBase : System.Collections.CollectionBase, IDisposable
	{
		private Annotations		annotations;
		internal bool			isDirty;

		protected AnnotationListBase(Annotations annotations)
		{
			this.annotations = annotations;
		}
		internal virtual Annotations Annotations
		{
			get							{ return this.annotations; }
			set							{ this.annotations = value; }
		}

 
		#region IDisposable Members

		void IDisposable.Dispose()
		{
			// Disposes every item that implements IDisposable; the items stay in the list
			// afterwards.
			foreach (object obj in List)
			{
				IDisposable	disp;

				if ((disp = obj as IDisposable) != null)
					disp.Dispose();
			}
		}

		#endregion

		#region Performs additional custom processes when clearing the contents of the System.Collections.CollectionBase instance.
		/// <summary>
		/// Performs additional custom processes when removing an element
		/// from the <see cref="Annotations"/> instance.
		/// </summary>
		protected override void OnRemove(int index, object value)
		{
			((AnnotationObject)value).OnSelectedChanged(false);
			// The object is told it is no longer selected before the list reports the removal.
			base.OnRemove(index,value);
			// Every insert, remove and clear sets isDirty; nothing in this class clears it.
			this.isDirty = true;
			return;
		}
		/// <summary>
		/// Performs additional custom processes before inserting a new element into the annotation object.
		/// </summary>
		protected override void OnInsert(int index, object value)
		{
			base.OnInsert(index,value);

			(value as AnnotationObject)?.SetOwner(this.annotations);

			this.isDirty = true;
			return;
		}
		/// <summary>
		/// Performs additional custom processes when clearing the contents
		/// of the <see cref="Annotations"/> instance.
		/// </summary>
		protected override void OnClear()
		{
			// OnClear runs before the items are dropped and does not call OnRemove per item, so
			// cleared objects are not deselected.
			base.OnClear();
			this.isDirty = true;
			return;
		}
		#endregion

		#region Add a new element to the annotation object

		/// <summary>
		/// Add a new element to the annotation object
		/// </summary>
		/// <param name="annObj">The annotation element to add</param>
		public void			Add(AnnotationObject annObj)						{ List.Add(annObj); }

		#endregion

		#region Insert a new element into the annotation object
		/// <summary>
		/// Insert a new element into the annotation object
		/// </summary>
		/// <param name="index">The index at which the annotation element should be inserted</param>
		/// <param name="annObj">The annotation element to insert</param>
		public void			Insert(int index, AnnotationObject annObj)				{ List.Insert(index,annObj);}
		#endregion

		#region Remove a element from the annotation object
		/// <summary>
		/// Remove a element from the annotation object
		/// </summary>
		/// <param name="annObj">The annotation element to remove</param>
		public void			Remove(AnnotationObject annObj)						{ List.Remove(annObj); }
		#endregion

		#region Determine whether a element is in the annotation object
		/// <summary>
		/// Determine whether a element is in the annotation object
		/// </summary>
		/// <param name="annObj">The annotation element to locate</param>
		/// <returns>True if the value is in the annotation object, false if not</returns>
		public bool			Contains(AnnotationObject annObj)					{ return List.Contains(annObj); }
		#endregion

		#region Gets the element at the specified index.
		/// <summary>
		/// Gets the element at the specified index.
		/// </summary>
		/// <exception cref="ArgumentOutOfRangeException">
		/// index is less than 0.
		/// -or-
		/// index is equal to or greater than <see cref="CollectionBase.Count"/>.
		/// </exception>
		public AnnotationObject this[int n]
		{
			get									{ return (AnnotationObject)List[n]; }
		}
		#endregion

		#region Copy whole AnnotationObject array over.
		/// <summary>
		/// Copy whole AnnotationObject array over.
		/// </summary>
		/// <param name="array">The annotation element to set</param>
		/// <param name="index">The index</param>
		public void CopyTo(AnnotationObject[] array, int index)				{ List.CopyTo(array,index); } 
		#endregion

		#region find annotation object index
		/// <summary>
		/// find the given annotation object index
		/// </summary>
		/// <param name="annObject">the object that must be found</param>
		/// <returns>-1 if cannot find</returns>
		public int			IndexOf(AnnotationObject annObject)					{ return List.IndexOf( annObject ); }
		#endregion

		#region Hit testing
		/// <summary>
		/// Calls the HitTest function of the annotation object listbase
		/// </summary>
		/// <param name="ptMouse">A point indicating the position of the mouse cursor</param>
		/// <param name="lpwHitState">A symbol that corresponds to the cursor shape showing the current hit state of the cursor</param>
		/// <returns>The hit test results if hittest in an object is true</returns>
		public AnnotationObject HitTest(Point ptMouse, ref HitFlag lpwHitState)
		{
			AnnotationObject	annObject;
			HitFlag				chState;
			int					n;

			// Walks from the end so the last-added object, drawn on top, wins the hit test.
			for (n = Count - 1; n >= 0; n--)										// find object that mouse is on
			{
				annObject = this[n];
				// The hit state is written on every pass, so when nothing is hit the caller still
				// receives the last object's result, or the value passed in if the list is empty.
				lpwHitState = chState = annObject.HitTest(ptMouse);
				if (chState > HitFlag.HitNone)
					return annObject;
			}

			return null;															// none
		}
		#endregion
	}
}
