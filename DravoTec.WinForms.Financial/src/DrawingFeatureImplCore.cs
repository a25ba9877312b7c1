namespace DravoTec.WinForms.Financial
{

    partial class DrawingFeature
    {
        /// <summary>
        /// Gets or sets whether the bounding values must be computed again.
        /// </summary>
        internal virtual bool IsDirty
        {
            // Marking dirty also forces pixel recalculation. Clearing the flag leaves NeedRecalc
            // untouched.
            get { return this.DirtyFlag; }
            set 
            {
                this.DirtyFlag = value;
                if (value)
                    this.RecalcFlag = value;
            }
        }

		/// <summary>
		/// Gets whether the drawing should recalculate upon painting.
		/// </summary>
		internal virtual bool NeedRecalc
		{
			get { return this.RecalcFlag; }
			set { this.RecalcFlag = value; }
		}

        /// <summary>
        /// Main recalculation method.
        /// </summary>
        /// <returns>false if the source data cannot be used; otherwise, true.</returns>
        internal virtual bool Recalculate()
        {
			// There are two stages. New data recomputes indices and prices. Pixels are recomputed
			// whenever NeedRecalc is set, including on its own.
			if (this.IsDirty)
			{
                IFinancialSeries data = AttachedAnalytical.OwnerChart.Renderer;
                // Returning here leaves both flags set, so the next call tries again.
                if (!HasSeriesData(data.LabelCount))
                    return false;

                ComputeIndexRange();
                UpdateCachedValues(true);
                UpdateCachedValues(false);

				this.IsDirty = false;
            }

            if (this.NeedRecalc)
            {
                RefreshPixelPoints();
                this.NeedRecalc = false;
            }
            return true;
        }
    }
}
