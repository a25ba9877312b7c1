using System;
using System.Collections;

using DravoTec.WinForms.CategBar.Internal;

namespace DravoTec.WinForms.CategBar {
	/// <summary>
	/// Ordered child items of a category list or of a parent item. Items created here always share
	/// this collection's list and parent.
	/// </summary>
	public sealed class CategoryItems: IEnumerable {
		#region Members and Init
		internal ArrayList itemList;

		internal CategoryItem parentItem;
		internal CategoryList categoryList;


		public CategoryItems() {
			itemList = new ArrayList(4);
		}


		public CategoryItems(CategoryItem dad) : this() {
			parentItem = dad;

			if (dad != null) categoryList = dad.categoryList;
		}


		public CategoryItems(CategoryList list) : this() {
			this.categoryList = list;
		}

		#endregion


		#region Property Actions
		// ==========================================================
		// Get a CategoryItem object, growing the list on demand.

		public CategoryItem this[int n] {
			get {
			    // Reading an index at or past the end grows the list with blank items up to n, so
			    // a read never throws for a large n. Asking for index 9 of a 3-item list leaves 10
			    // items.
			    if (n >= Count) MaintainCount(n + 1);

				return (CategoryItem) itemList[n];
			}
		}


		/*
			Gets/sets Count.
		*/
		public int Count {
			get { return itemList.Count; }
			set {
				int n = itemList.Count;

				// Shrinking drops the tail items, and a selection among them first. Growing pads
				// with new items owned by this list and parent.
				if (categoryList != null && categoryList.SelectedIndex >= value) categoryList.SelectedIndex = -1;
				if (n > value)
					itemList.RemoveRange(value, n - value);
				else
					MaintainCount(value);
			}
		}

		#endregion


		#region now do it
		// ================================================
		/*
			Clear all sub-items.
		*/
		public void Clear() {
		    // Clearing resets the owning list's selection, even when this collection is a
		    // child item set, whenever an owning list is set. The reset reads the selected item,
		    // so it comes first, as in RemoveAt; on an emptied list the read adds blank items.
		    if (categoryList != null) categoryList.SelectedIndex = -1;

			itemList.Clear();
		}


		// ================================================
		/*
			Add an new CategoryItem object.
		*/
		public CategoryItem Add() {
			CategoryItem l_item = new CategoryItem(categoryList, parentItem);

			itemList.Add(l_item);

			return(l_item);
		}


		// ================================================
		/*
			Add a CategoryItem object.
		*/
		public void Add(CategoryItem item) {
			// An item added from outside is re-parented to this collection's list and parent,
			// replacing whatever owner it had.
			item.categoryList = categoryList;
			item.parentItem = parentItem;

			itemList.Add(item);
		}


		// ================================================
		/*
			remove a item.
		*/
		public void Remove(CategoryItem item) {
			int	i;

			if ((i = IndexOf(item)) != -1) RemoveAt(i);
		}


		// ================================================
		/*
			remove a item.
		*/
		public void RemoveAt(int index) {
			// The selection is reset when it equals the removed index. A selection after the
			// removed item moves up one with its item, which keeps its Selected flag.
			if (categoryList != null && categoryList.SelectedIndex == index) categoryList.SelectedIndex = -1;
			else if (categoryList != null && categoryList.SelectedIndex > index) categoryList.selectedIndex--;

			itemList.RemoveAt(index);
		}

		
		// ================================================
		/*
			Searches the entire list of items for an item with matching text and returns the zero-based
		index of the first occurrence within the entire list, if found; otherwise, -1.
		*/
		public int FindText(string text)
		{
			int	n = 0;

			foreach (CategoryItem l_item in itemList)
			{
				// The comparison is ordinal and case-sensitive. A null text matches only items
				// whose text is null.
				if (l_item.Text == text) return(n);

				n += 1;
			}
			return(-1);
		}


		// ================================================
		/*
			Returns the zero-based index of an item, or -1 if it is not in the list.
		*/
		public int IndexOf(CategoryItem item) {
			return itemList.IndexOf(item);
		}

		#endregion


		#region Interfaces implementation
		IEnumerator IEnumerable.GetEnumerator() {
			return itemList.GetEnumerator();
		}
		#endregion


		#region Helper Method
		// ==========================================================
		// Maintain a size long at least count.
		// ----------------------------------------------------------
		// count		size.
		// ==========================================================

		private void MaintainCount(int count) {
				while (itemList.Count < count) itemList.Add(new CategoryItem(categoryList, parentItem));
		}
		#endregion
	}
}
