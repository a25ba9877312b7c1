/*
 * Series attributes whose Color, when not set explicitly, comes from the ambient default palette.
 * The lookup checks the explicit value first, then the palette entry chosen by UsedPaletteEntry,
 * and then, when asked, the base fallback. Apply pushes the resolved color into the target, and
 * only an explicitly set color is serialized.
 */
using DravoTec.WinForms.Financial;
using System.ComponentModel;
using System.Drawing;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
    /// <summary>
    ///		<para>Specifies the series attributes of Japanese diagram.</para>
    /// </summary>
    [TypeConverterAttribute( typeof( ExpandableObjectConverter ) )]
    public class JapaneseSeriesAttributes : SeriesAttributes
    {
        #region Construction

        /// <summary>
        ///		<para>Initializes a new instance of the <see cref="JapaneseSeriesAttributes"/> class.</para>
        /// </summary>
        public JapaneseSeriesAttributes()
            : base()
        {
        }

        /// <summary>
        ///		<para>Initializes a new instance of the <see cref="JapaneseSeriesAttributes"/> class.</para>
        /// </summary>
        public JapaneseSeriesAttributes( FinancialGallery finGallery, int index )
            : base( null, index )
        {
            // The base receives a null ambient, so until one is supplied the palette step in
            // GetAttribute is skipped.
            FinancialGallery = finGallery;
        }

        #endregion

        #region Properties

        /// <summary>
        /// Subclasses can pick a different palette slot; KagiSeriesAttributes always uses entry 0.
        /// </summary>
        protected virtual int UsedPaletteEntry
        {
            get
            {
                // The entry is shifted by one from the position, so position 0 uses entry 1 and
                // position 2 uses entry 3.
                return base.OriginalPosition + 1;
            }
        }

        #endregion

        #region Methods

        protected override object GetAttribute( AttributeCode attributeCode, bool fallback )
        {
            // A value that is stored explicitly wins over any default.
            object ret = base.GetAttribute( attributeCode, false );
            if ( ret != null )
            {
                return ret;
            }
            // Only Color gets a palette default. Other codes go on to the fallback check.
            if ( attributeCode == AttributeCode.Color && base.Ambient != null )
            {
                return base.Ambient.GetDefaultSeriesColor( UsedPaletteEntry );
            }
            if ( !fallback )
            {
                // When fallback is false and nothing is stored, this returns null (ret is null
                // here).
                return ret;
            }
            return base.GetAttribute( attributeCode, true );
        }

        [EditorBrowsable( EditorBrowsableState.Never )]
        public override bool Apply( AttributesBase attributes )
        {
            bool ret = base.Apply( attributes );
            Color color = this.Color;
            // After the base copy, the resolved color, including the palette default, is written
            // into the target, and the result reports true if it changed.
            if ( attributes.color != color )
            {
                attributes.color = color;
                ret = true;
            }
            return ret;
        }
        
        [EditorBrowsable( EditorBrowsableState.Never )]
        public override bool ShouldSerializeColor()
        {
            // This uses the lookup without fallback, so a color that only comes from the palette
            // is not written out.
            return base.GetAttribute( AttributeCode.Color, false ) != null;
        }

        #endregion
    }
}
