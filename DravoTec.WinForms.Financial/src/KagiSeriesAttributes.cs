using System.ComponentModel;

namespace DravoTec.WinForms.Financial
{
    /// <summary>
    ///		<para>Specifies the series attributes of Kagi diagram.</para>
    /// </summary>
    [TypeConverterAttribute( typeof( ExpandableObjectConverter ) )]
    public class KagiSeriesAttributes : JapaneseSeriesAttributes
    {
        #region Construction

        /// <summary>
        ///		<para>Initializes a new instance of the <see cref="KagiSeriesAttributes"/> class.</para>
        /// </summary>
        public KagiSeriesAttributes()
            : base()
        {
        }

        /// <summary>
        ///		<para>Initializes a new instance of the <see cref="KagiSeriesAttributes"/> class.</para>
        /// </summary>
        public KagiSeriesAttributes( FinancialGallery finGallery, int index )
            : base( finGallery, index )
        {
        }

        #endregion

        #region Properties

        /// <summary>
        /// Kagi series always take palette entry 0, whatever the series position is.
        /// </summary>
        protected override int UsedPaletteEntry
        {
            get
            {
                return 0;
            }
        }

        #endregion
    }
}
