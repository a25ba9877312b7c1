/*
 * Pairs one study output's values (an IValueSeries) with the SeriesAttributes used to display it.
 * New instances start hidden. Attach later links the attributes to an Analytical object and series
 * index, and replacing Attributes after attaching re-links the gallery. GetValue reads from Data,
 * which must be set first.
 */
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
    public class StudySeries : IPersistable
    {
        private Analytical analytical;
        private SeriesAttributes attributes;
        private IValueSeries data;

        public StudySeries()
        {
            this.data = null;
            this.attributes = new SeriesAttributes();
            HideSeries();
        }

        /// <summary>
        /// With a chart, the attributes are bound to the chart series at seriesIndex; with null,
        /// standalone attributes are used as in the public constructor. Both paths start hidden.
        /// </summary>
        internal StudySeries(Chart chart, int seriesIndex)
        {
            this.data = null;
            if (chart != null)
            {
                this.attributes = new SeriesAttributes(chart, seriesIndex);
            }
            else
            {
                this.attributes = new SeriesAttributes();
            }
            HideSeries();
        }

        internal void HideSeries()
        {
            attributes.Visible = false;
        }

        internal IValueSeries Data
        {
            get
            {
                return this.data;
            }
            set
            {
                this.data = value;
            }
        }

        internal bool IsActive
        {
            get
            {
                // Stays false until Attach has supplied an analytical object.
                return (analytical != null) && analytical.IsActive;
            }
        }

        internal void Attach(Analytical analytical, int seriesIndex)
        {
            this.analytical = analytical;
            attributes.FinancialGallery = analytical;
            attributes.SeriesIndex = seriesIndex;
        }
        #region Implementation of IPersistable

        /// <summary>
        /// One call handles both saving and loading. The returned objects replace both fields, so
        /// after loading they hold whatever the persistence layer produced.
        /// </summary>
        void IPersistable.Serialize(bool fSave, IPersistBase persist)
        {
            attributes = (SeriesAttributes)persist.Serialize("SeriesAttributes", attributes, null,
                ObjFlags.Store);
            data = (IValueSeries)persist.Serialize("Data", data, null,
                ObjFlags.Store);
        }


        #endregion

        public SeriesAttributes Attributes
        {
            get
            {
                // Recreates default attributes when the field is null, for example after loading
                // left it empty.
                if (attributes == null)
                {
                    attributes = new SeriesAttributes();
                }
                return attributes;
            }
            set
            {
                this.attributes = value;
                if (analytical != null)
                {
                    attributes.FinancialGallery = analytical;
                }
            }
        }
        /// <summary>
        /// Reads straight from data, which stays null until the Data property is set.
        /// </summary>
        public double GetValue(int index)
        {
            return data.GetValue(index);
        }
    }
}
