using System;

namespace DravoTec.WinForms.Financial.Internal
{
    /// <summary>
    /// Provides information on the financial Studies supported by DravoTec
    /// </summary>
    public class StudiesList
    {
        /// <summary>
        /// The list of types of all financial Studies supported in DravoTec.
        /// </summary>
        static public Type[] Types = new Type[] {
            typeof(BollingerBands), typeof(Envelopes), typeof(ExponentialMovingAverage),
            typeof(MedianPrice), typeof(SimpleMovingAverage10), typeof(SimpleMovingAverage50),
            typeof(SimpleMovingAverage200), typeof(TriangularMovingAverage), typeof(TypicalPrice),
            typeof(WeightedClose), typeof(WeightedMovingAverage),

            typeof(AccumulationDistribution), typeof(AverageTrueRange), typeof(ChaikinOscillator),
            typeof(CommodityChannelIndex), typeof(DetrendedPriceOscillator), typeof(EaseOfMovement),
            typeof(MACD), typeof(MassIndex), typeof(Momentum), typeof(MoneyFlowIndex),
            typeof(NegativeVolumeIndex), typeof(OnBalanceVolume), typeof(PercentualRateOfChange),
            typeof(Performance), typeof(PositiveVolumeIndex), typeof(PriceAndVolumeTrend),
            typeof(RateOfChange), typeof(RelativeStrengthIndex), typeof(StandardDeviation),
            typeof(Stochastics), typeof(TRIX), typeof(VerticalHorizontalFilter),
            typeof(VolatilityChaikins), typeof(Volume), typeof(VolumeOscillator), 
            typeof(WilliamsR)
        };

        /// <summary>
        /// The index in <see cref="StudiesList.Types"/> at which the price studies end.
        /// </summary>
        static public int EndPricesStudy = 11;

        /// <summary>
        /// Returns the index of a study type in the <see cref="Types"/> list.
        /// </summary>
        /// <param name="typeIn">The type. Must be a subclass of <see cref="Study"/>.</param>
        static public int StudyIndex(Type typeIn)
        {
            // Linear search by exact type; a subclass of a listed study is not matched and gives
            // -1.
            int r = 0;

            foreach (Type type in Types)
                if (type == typeIn) return r;
                else r++;

            // Returned for any type not in Types, including null.
            return -1;
        }

        /// <summary>
        /// Returns the <see cref="StudyAttribute"/> applied to the type of the study.
        /// </summary>
        /// <param name="study">The study.</param>
        static public StudyAttribute LoadStudyType(Study study)
        {
            // Throws when study is null.
            return LoadStudyType(study.GetType());
        }

        /// <summary>
        /// Returns the <see cref="StudyAttribute"/> applied to the study type.
        /// </summary>
        /// <param name="type">The study type. Must be this subclass of <see cref="Study"/>.</param>
        static public StudyAttribute LoadStudyType(Type type)
        {
            Attribute[] cas = Attribute.GetCustomAttributes(type);
            foreach (Attribute ca in cas)
            {
                // Exact type match, so an attribute derived from StudyAttribute would be skipped.
                if (ca.GetType() == typeof(StudyAttribute))
                    return (StudyAttribute)ca;
            }
            // Null when the type carries no StudyAttribute, so callers must check.
            return null;
        }
    }
}
