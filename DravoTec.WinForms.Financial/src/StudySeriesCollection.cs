/*
 * Wraps a fixed array of StudySeries and presents their SeriesAttributes as a collection that is
 * also its own enumerator. Enumeration, both CopyTo methods and the indexer yield attributes
 * objects. Internal callers use GetSeries, SetSeries and GetAllSeries to reach the StudySeries
 * themselves. The cursor is one shared position field, so nested enumerations of the same instance
 * share it, and CopyTo moves it and then resets it.
 */
using System;
using System.Collections;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
    public class StudySeriesCollection : MarshalByRefObject, 
        ICollection, IPersistable, IEnumerator
    {
        /// <summary>
        /// The constructor fixes the length. SetSeries replaces slots without resizing, and only
        /// loading can swap in a different array.
        /// </summary>
        private StudySeries[] series;
        /// <summary>
        /// -1 means before the first element. Current throws until MoveNext has advanced the
        /// cursor.
        /// </summary>
        private int position;

        public StudySeriesCollection()
        {
            // The default instance holds one new, hidden series.
            this.series = new StudySeries[1];
            this.series[0] = new StudySeries();
            this.position = -1;
        }

        internal StudySeriesCollection(StudySeries series)
        {
            this.series = new StudySeries[1];
            this.series[0] = series;
            this.position = -1;
        }

        internal StudySeriesCollection(StudySeries[] drawingSeries)
        {
            // Array.Clone makes a shallow copy, so the array is separate but the StudySeries
            // objects are shared with the caller.
            this.series = (StudySeries[])drawingSeries.Clone();
            this.position = -1;
        }

        #region Implementation of IPersistable

        void IPersistable.Serialize(bool fSave, IPersistBase persist)
        {
            // Loading replaces the whole array, so its length can differ from what it was before.
            series = (StudySeries[])persist.Serialize("StudySeries", series, null,
                ObjFlags.Store | ObjFlags.Reentrant | ObjFlags.Collection);
        }

        #endregion

        internal void SetVisible(bool visible)
        {
            foreach (StudySeries serie in series)
            {
                serie.Attributes.Visible = visible;
            }
        }

        internal void SetAxisY(AxisY axisY)
        {
            foreach (StudySeries serie in series)
            {
                // Assigns only when the axis differs, which avoids a redundant setter call.
                if (serie.Attributes.AxisY != axisY)
                {
                    serie.Attributes.AxisY = axisY;
                }
            }
        }

        internal void SetSeries(int index, StudySeries serie)
        {
            series[index] = serie;
        }

        /// <summary>
        /// Copies every series to array slots starting at index, the usual target-offset meaning.
        /// Example: with 3 series and index 1, series 0, 1 and 2 go to slots 1, 2 and 3. Items are
        /// attributes objects, not StudySeries.
        /// </summary>
        void ICollection.CopyTo(Array array, int index)
        {
            // The cursor starts at 0 rather than -1 so Current is valid right away. After the last
            // element MoveNext returns false and the loop ends, then Reset restores -1.
            position = 0;
            for (int i = 0; i < series.Length; i++)
            {
                array.SetValue(Current, index + i);
                MoveNext();
            }
            Reset();
        }

        /// <summary>
        /// The target needs index plus series.Length slots; otherwise the assignment throws
        /// IndexOutOfRangeException partway through.
        /// </summary>
        public void CopyTo(SeriesAttributes[] items, int index)
        {
            position = 0;
            for (int i = 0; i < series.Length; i++)
            {
                items[index + i] = (SeriesAttributes)Current;
                MoveNext();
            }
            Reset();
        }

        object ICollection.SyncRoot
        {
            get
            {
                return series.SyncRoot;
            }
        }

        bool ICollection.IsSynchronized
        {
            get
            {
                return series.IsSynchronized;
            }
        }

        int ICollection.Count
        {
            get
            {
                return series.Length;
            }
        }

        /// <summary>
        /// Returns this rather than a new enumerator, so the shared position is reset here.
        /// </summary>
        IEnumerator IEnumerable.GetEnumerator()
        {
            Reset();
            return this;
        }

        public void Reset()
        {
            position = -1;
        }

        public object Current
        {
            get
            {
                if ((position < 0) || (position >= series.Length))
                {
                    throw new Exception("out of range");
                }
                return series[position].Attributes;
            }
        }

        public bool MoveNext()
        {
            // The cursor stops at the last index. With 2 series, MoveNext goes -1→0 and 0→1
            // returning true, then returns false with the cursor left at 1.
            if (position < (series.Length - 1))
            {
                position++;
                return true;
            }
            return false;
        }

        public SeriesAttributes this[int n]
        {
            get
            {
                // A bad n makes GetSeries throw a plain Exception, not
                // ArgumentOutOfRangeException.
                return this.GetSeries(n).Attributes;
            }
        }

        internal StudySeries GetSeries(int n)
        {
            if ((n < 0) || (n >= series.Length))
            {
                throw new Exception("out of range");
            }
            return series[n];
        }

        internal StudySeries[] GetAllSeries()
        {
            // Returns the live array, not a copy, so writes by callers change this collection
            // directly.
            return series;
        }
    }
}
