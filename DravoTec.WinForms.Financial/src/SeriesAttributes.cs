/*
 * Financial series attributes layered on the general chart series attributes. They add links to a
 * FinancialGallery and a series index, and they track whether the gallery and the text were set
 * from outside. The ShouldSerialize methods decide what the designer writes: AxisY and Pane are
 * never written, text is skipped once InternalText has set it, and the marker shape, border and
 * line defer to the gallery's Allow calls. IPersistable.Serialize saves the index and the two
 * flags along with the attributes.
 */
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;

using DravoTec.WinForms.Financial.Editors;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
    /// <summary>
    /// 	<para>Specifies the series attributes.</para>
    /// </summary>
    [TypeConverterAttribute(typeof(ExpandableObjectConverter))]
    public class SeriesAttributes : DravoTec.WinForms.SeriesAttributes, IPersistable
    {
        #region Member Variables

        /// <summary>
        /// This is assigned only through the write-only FinancialGallery property and is read by
        /// IsActive, Point and the ShouldSerialize overrides.
        /// </summary>
        FinancialGallery gallery;
        /// <summary>
        /// Set by the public Gallery setter. InternalGallery then stops replacing the gallery.
        /// </summary>
        bool galleryIsSetByUser;
        /// <summary>
        /// A value of -1 means no series is assigned; the SeriesPointAttributes indexer treats -1
        /// as inactive.
        /// </summary>
        int seriesIndex = -1;
        /// <summary>
        /// Stays true until InternalText assigns text, which turns text serialization off.
        /// </summary>
        bool retrieveText = true;

        #endregion

        #region Construction

        /// <summary>
        ///		<para>Initializes an instance of the <see cref="Financial.SeriesAttributes"/> class.</para>
        /// </summary>
        public SeriesAttributes()
        {
        }

        /// <summary>
        ///		<para>Initializes an instance of the <see cref="SeriesAttributes"/> class.</para>
        /// </summary>
        public SeriesAttributes( IAmbient ambient, int index )
            : base( ambient, index )
        {
        }

        #endregion

        #region Properties

        internal bool IsActive
        {
            get
            {
                // Both checks are needed: a gallery that is present but inactive still yields null
                // from Point.
                return ( gallery != null && gallery.IsActive );
            }
        }

        internal FinancialGallery FinancialGallery
        {
            set
            {
                gallery = value;
            }
        }

        internal int SeriesIndex
        {
            get
            {
                return seriesIndex;
            }
            set
            {
                // All three values stay equal. For example, an index of 2 makes OriginalPosition
                // 2, so JapaneseSeriesAttributes picks palette entry 3.
                seriesIndex = value;
                base.OriginalPosition = value;
                base.Series = value;
            }
        }

        [Browsable( false )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public new bool Visible
        {
			get
			{
                return base.Visible;
            }
            set
            {
                base.Visible = value;
            }
        }

        [Browsable( false )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public new DravoTec.WinForms.Gallery Gallery
        {
			get
			{
                return base.Gallery;
            }
            set
            {
                base.Gallery = value;
                galleryIsSetByUser = true;
            }
        }

        internal DravoTec.WinForms.Gallery InternalGallery
        {
            get
            {
                return this.Gallery;
            }
            set
            {
                // A gallery set by the user is never replaced by an internal assignment.
                if( !galleryIsSetByUser )
                {
                    this.Gallery = value;
                    // Calling the Gallery setter above sets the flag to true, so it must be reset
                    // afterwards. Otherwise an internal assignment would count as a user choice
                    // and block later internal updates.
                    galleryIsSetByUser = false;
                }
            }
        }

        [Browsable( false )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        public SeriesPointAttributes Point
        {
            get
            {
                if ( IsActive )
                {
                    // Each call builds a new wrapper over the gallery and index, so the reference
                    // differs from one call to the next.
                    return new SeriesPointAttributes( this.gallery, this.seriesIndex );
                }
                return null;
            }
        }

        [DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
        [NotifyParentProperty( true )]
        public new BorderAttributes Border
        {
			get
			{
                return base.Border;
            }
        }

        [NotifyParentProperty( true )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
        public new DravoTec.WinForms.LineAttributes Line
        {
			get
			{
                return base.Line;
            }
        }

        internal string InternalText
        {
            get
            {
                return base.Text;
            }
            set
            {
                base.Text = value;
                // From this point on, ShouldSerializeText returns false, so text set internally is
                // not written by the designer.
                retrieveText = false;
            }
        }

        /// <summary>
        /// Serializes the properties into the passed object
        /// </summary>
        /// <param name="serializing">true for writing, false for reading</param>
        /// <param name="persistBase">The Base Persist object</param>
        void IPersistable.Serialize( bool serializing, IPersistBase persistBase )
		{
            SerializeAttributes( serializing, persistBase );
            // Keys and defaults must match between writing and reading. The "TextSetByUser" key
            // stores the retrieveText flag, whose default is true.
            persistBase.Serialize( "SeriesIndex", ref this.seriesIndex, -1 );
            persistBase.Serialize( "GallerySetByUser", ref galleryIsSetByUser, false );
            persistBase.Serialize( "TextSetByUser", ref retrieveText, true );
        }
        #endregion

        #region Methods

        [EditorBrowsable( EditorBrowsableState.Never )]
        public override bool ShouldSerializeText()
        {
            // The base check applies only while the text has not been set through InternalText.
            return retrieveText && base.ShouldSerializeText();
        }

        [EditorBrowsable( EditorBrowsableState.Never )]
        public override bool ShouldSerializeAxisY()
        {
            // The Y axis assignment is never written by the designer.
            return false;
        }

        [EditorBrowsable( EditorBrowsableState.Never )]
        public override bool ShouldSerializePane()
        {
            // The pane assignment is never written by the designer.
            return false;
        }

        [EditorBrowsable( EditorBrowsableState.Never )]
        public override bool ShouldSerializeMarkerShape()
        {
            bool ret = base.ShouldSerializeMarkerShape();
            if( this.gallery != null )
            {
                // When a gallery is linked, it receives the base decision and returns the final
                // answer, which may override that decision in either direction.
                ret = this.gallery.AllowSeriesStyle( this, ret );
            }
            return ret;
        }

        [EditorBrowsable( EditorBrowsableState.Never )]
        public virtual bool ShouldSerializeBorder()
        {
            BorderAttributes border = this.Border;
            // The border is written when any one of its width, style, color, visibility or effect
            // is written.
            bool ret = border.ShouldSerializeWidth() ||
                       border.ShouldSerializeStyle() ||
                       border.ShouldSerializeColor() ||
                       border.ShouldSerializeVisible() ||
                       border.ShouldSerializeEffect();
            if( this.gallery != null )
            {
                // As with the marker shape, a linked gallery gets the last word on the border.
                ret = this.gallery.AllowSeriesAttribute( this, ret );
            }
            return ret;
        }

        [EditorBrowsable( EditorBrowsableState.Never )]
        public virtual bool ShouldSerializeLine()
        {
            DravoTec.WinForms.LineAttributes line = this.Line;
            bool ret;
            // The line is written when its width or its style is written.
            if( line.ShouldSerializeWidth() )
            {
                ret = true;
            }
            else
            {
                ret = line.ShouldSerializeStyle();
            }
            if( this.gallery != null )
            {
                // Here the gallery is asked through AllowSeriesValue, not AllowSeriesAttribute as
                // for the border.
                ret = this.gallery.AllowSeriesValue( this, ret );
            }
            return ret;
        }

        #endregion
    }
}
