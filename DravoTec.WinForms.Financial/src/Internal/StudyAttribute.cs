using System;

namespace DravoTec.WinForms.Financial.Internal
{
    /// <summary>
    /// This class is used to specify financial studies in DravoTec.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class)]
    public sealed class StudyAttribute : Attribute
    {
        string nameVal;
        AnalyticalStudy estudy;
        GoodSourceDataFlags _goodSourceDataFlags;

        #region Constructors
        /// <summary>
        /// With no flags given the study requires no source series, so IsGoodSourceData is always
        /// true for it.
        /// </summary>
        internal StudyAttribute(string s, AnalyticalStudy study)
            : this(s, study, GoodSourceDataFlags.None)
        {
        }

        internal StudyAttribute(string s, AnalyticalStudy study, GoodSourceDataFlags goodSourceDataFlags)
        {
            this.nameVal = s;
            this.estudy = study;
            _goodSourceDataFlags = goodSourceDataFlags;
        }
        #endregion

        #region Properties
        /// <summary>
        /// Gets the name of the study.
        /// </summary>
        public string Name
        {
            get
            {
                return this.nameVal;
            }
        }

        /// <summary>
        /// Returns the type of the study.
        /// </summary>
        public AnalyticalStudy StudyType
        {
            get
            {
                return this.estudy;
            }
        }

        /// <summary>
        /// Returns the flags indicating what series does this study use as source.
        /// </summary>
        public GoodSourceDataFlags GoodSourceDataFlags
        {
            get
            {
                return _goodSourceDataFlags;
            }
        }
        #endregion

        #region ToString
        /// <summary>
        /// returns the name of the study
        /// </summary>
        public override string ToString()
        {
            return nameVal;
        }
        #endregion

        #region IsGoodSourceData
        /// <summary>
        /// Determines whether the <see cref="DataBindingSettings"/> object provides all the data required for the study, i.e. whether the study can calculate.
        /// </summary>
        /// <param name="dbs">The data binding settings.</param>
        public bool IsGoodSourceData(DataBindingSettings dbs)
        {
            return IsGoodSourceData(dbs, _goodSourceDataFlags);
        }

        /// <summary>
        /// Determines whether the <see cref="DataBindingSettings"/> object provides all the data required for the study, i.e. whether the study can calculate.
        /// </summary>
        /// <param name="dbs">The data binding settings.</param>
        /// <param name="goodSourceDataFlags">The flags specifying what series are used as source for the study.</param>
        static public bool IsGoodSourceData(DataBindingSettings dbs, GoodSourceDataFlags goodSourceDataFlags)
        {
            // With no flags set nothing is required and the result is true. Checks stop at the
            // first missing series; with Close and Volume set, missing close data returns false
            // without reading volume.
            bool hasR = true;
            if ((goodSourceDataFlags & GoodSourceDataFlags.Close) != 0)
            {
                // dbs is read only when a flag is set, so a null dbs throws only when some flag
                // requires data.
                hasR = dbs.HasCloseSeriesData;
            }
            if (hasR && (goodSourceDataFlags & GoodSourceDataFlags.Low) != 0)
            {
                hasR = dbs.HasLowSeriesData;
            }
            if (hasR && (goodSourceDataFlags & GoodSourceDataFlags.High) != 0)
            {
                hasR = dbs.HasHighSeriesData;
            }
            if (hasR && (goodSourceDataFlags & GoodSourceDataFlags.Open) != 0)
            {
                hasR = dbs.HasOpenSeriesData;
            }
            if (hasR && (goodSourceDataFlags & GoodSourceDataFlags.Volume) != 0)
            {
                hasR = dbs.HasVolumeSeriesData;
            }
            return hasR;
        }
        #endregion
    }
}
