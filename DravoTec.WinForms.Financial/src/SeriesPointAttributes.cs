using DravoTec.WinForms.Financial;
using System;

namespace DravoTec.WinForms.Financial
{
    /// <summary>
    ///	<para>This class provides all Point's properties for a given series.</para>
    /// </summary>
    public class SeriesPointAttributes
    {
        #region Fields

        FinancialGallery gallery;
        private  int seriesIndex = -1;

        #endregion

        #region Construction

        /// <summary>
        /// <para>Initializes an instance of the <see cref="SeriesPointAttributes"/> class.</para>
        /// </summary>
        ///	<param name="series">The series index.</param>
        internal SeriesPointAttributes( FinancialGallery gallery, int series )
        {
            this.gallery = gallery;
            this.seriesIndex = series;
        }
        #endregion
        #region Properties
		
		internal bool IsActive
        {
            get
            {
                return ( gallery != null && gallery.IsActive == true );
            }
        }
        #endregion

        #region Methods

        /// <summary>
        ///		<para>Returns the index with the most similar datetime object.</para>
        /// </summary>
        ///	<param name="datetime"> The datetime object to find.</param>
        /// <returns>
        ///		<para>The index if datetime belong to a point, else -1.</para>
        /// </returns>
        public int FindDate( DateTime datetime )
        {
            // Returns -1 while the gallery is missing or inactive.
            if ( IsActive == true )
            {
                return this.gallery.FindPointIndex( datetime );
            }
            return -1;
        }

        #endregion
        #region Indexers

        /// <summary>
        ///		<para>Gets the specified point.</para>
        /// </summary>
        /// <param name="point"><para>Index of the point of interest.</para></param>
        public PointAttributes this[int point]
        {
            get
            {
                // While the gallery is inactive or no series is bound, reads return null and
                // writes are silently ignored.
                if ( IsActive && this.seriesIndex != -1 )
                {
                    return this.gallery.OwnerChart.AttachedChart.Points[this.seriesIndex, point];
                }
                return null;
            }
            set
            {
                if ( IsActive && this.seriesIndex != -1 )
                {
                    this.gallery.OwnerChart.AttachedChart.Points[this.seriesIndex, point] = value;
                }
            }
        }

        /// <summary>
        ///		<para>Gets or sets the specified point.</para>
        /// </summary>
        /// <param name="datetime"><para>DateTime of the point of interest.</para></param>
        public PointAttributes this[DateTime datetime]
        {
            get
            {
                // While the gallery is missing or inactive, or the date is not found,
                // reads return null and writes are silently ignored.
                int index = FindDate( datetime );
                if ( index != -1 )
                {
                    return this[index];
                }
                return null;
            }
            set
            {
                int index = FindDate( datetime );
                if ( index != -1 )
                {
                    this[index] = value;
                }
            }
        }

        #endregion
    }
}
