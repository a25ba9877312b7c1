/*
 * Holds an ordered list of financial studies on top of BaseCollection and ties each one to the
 * owning Analytical object when the base class allows attaching. Studies can be added as
 * ready-made objects or built from an AnalyticalStudy value through a switch. Adding and inserting
 * both check attachability first, store the study, and only then attach it. Lookups match either
 * the study type reported by StudiesList.LoadStudyType or the exact runtime type, and report the
 * position found. Removing or clearing hides the affected studies. After a removal, visible
 * non-price studies get their PaneIndex set again.
 */
using System;
using System.ComponentModel;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
    public class StudiesCollection : BaseCollection, IPersistable
    {
        /// <summary>
        /// The analytical object goes to the base class, and this class later reads it back through
        /// its Analytical property when attaching studies.
        /// </summary>
        public StudiesCollection(Analytical analytical)
            : base(analytical)
        {
        }

        #region IPersistable Members

        void IPersistable.Serialize(bool fSave, IPersistBase persist)
        {
        }

        #endregion

        /// <summary>
        /// This indexer hides the base indexer and returns a typed Study. An element that is not a
        /// Study makes the cast throw InvalidCastException, and List handles range checking.
        /// </summary>
        new public Study this[int n]
        {
            get
            {
                return (Study)List[n];
            }
        }

        /// <summary>
        /// FinancialExtension.AnalyticalInit runs only when base.CanAttach succeeds. Add and Insert
        /// both call this before attaching, so the financial extension is initialized before any
        /// study is attached.
        /// </summary>
        protected override bool CanAttach()
        {
            if (base.CanAttach())
            {
                FinancialExtension.AnalyticalInit();
                return true;
            }
            return false;
        }

        public void Add(Study obj)
        {
            // Attachability is checked before the study is stored, and attaching happens after. If
            // attaching is not possible yet, the study still joins the list but stays unattached.
            bool attached = CanAttach();
            List.Add(obj);
            if (attached)
            {
                obj.Attach(Analytical);
            }
        }

        /// <summary>
        /// Each listed AnalyticalStudy value creates a new study object that goes through
        /// Add(Study), so it is attached like any other study. For example, AnalyticalStudy.MACD
        /// yields a new MACD. A value with no case leaves study null, so nothing is added and null
        /// is returned.
        /// </summary>
        public Study Add(AnalyticalStudy studyID)
        {
            Study study = null;
            switch (studyID)
            {
                case AnalyticalStudy.MoneyFlowIndex:
                    study = new MoneyFlowIndex();
                    break;
                case AnalyticalStudy.WilliamsR:
                    study = new WilliamsR();
                    break;
                case AnalyticalStudy.BollingerBands:
                    study = new BollingerBands();
                    break;
                case AnalyticalStudy.Momentum:
                    study = new Momentum();
                    break;
                case AnalyticalStudy.SimpleMovingAverage200:
                    study = new SimpleMovingAverage200();
                    break;
                case AnalyticalStudy.ChaikinOscillator:
                    study = new ChaikinOscillator();
                    break;
                case AnalyticalStudy.TRIX:
                    study = new TRIX();
                    break;
                case AnalyticalStudy.AccumulationDistribution:
                    study = new AccumulationDistribution();
                    break;
                case AnalyticalStudy.Envelopes:
                    study = new Envelopes();
                    break;
                case AnalyticalStudy.RelativeStrengthIndex:
                    study = new RelativeStrengthIndex();
                    break;
                case AnalyticalStudy.MACD:
                    study = new MACD();
                    break;
                case AnalyticalStudy.VolumeOscillator:
                    study = new VolumeOscillator();
                    break;
                case AnalyticalStudy.ExponentialMovingAverage:
                    study = new ExponentialMovingAverage();
                    break;
                case AnalyticalStudy.WeightedMovingAverage:
                    study = new WeightedMovingAverage();
                    break;
                case AnalyticalStudy.TriangularMovingAverage:
                    study = new TriangularMovingAverage();
                    break;
                case AnalyticalStudy.CommodityChannelIndex:
                    study = new CommodityChannelIndex();
                    break;
                case AnalyticalStudy.TypicalPrice:
                    study = new TypicalPrice();
                    break;
                case AnalyticalStudy.Volume:
                    study = new Volume();
                    break;
                case AnalyticalStudy.Performance:
                    study = new Performance();
                    break;
                case AnalyticalStudy.WeightedClose:
                    study = new WeightedClose();
                    break;
                case AnalyticalStudy.MassIndex:
                    study = new MassIndex();
                    break;
                case AnalyticalStudy.MedianPrice:
                    study = new MedianPrice();
                    break;
                case AnalyticalStudy.PriceAndVolumeTrend:
                    study = new PriceAndVolumeTrend();
                    break;
                case AnalyticalStudy.VerticalHorizontalFilter:
                    study = new VerticalHorizontalFilter();
                    break;
                case AnalyticalStudy.PercentualRateOfChange:
                    study = new PercentualRateOfChange();
                    break;
                case AnalyticalStudy.VolatilityChaikins:
                    study = new VolatilityChaikins();
                    break;
                case AnalyticalStudy.EaseOfMovement:
                    study = new EaseOfMovement();
                    break;
                case AnalyticalStudy.AverageTrueRange:
                    study = new AverageTrueRange();
                    break;
                case AnalyticalStudy.NegativeVolumeIndex:
                    study = new NegativeVolumeIndex();
                    break;
                case AnalyticalStudy.DetrendedPriceOscillator:
                    study = new DetrendedPriceOscillator();
                    break;
                case AnalyticalStudy.PositiveVolumeIndex:
                    study = new PositiveVolumeIndex();
                    break;
                case AnalyticalStudy.SimpleMovingAverage:
                    study = new SimpleMovingAverage();
                    break;
                case AnalyticalStudy.RateOfChange:
                    study = new RateOfChange();
                    break;
                case AnalyticalStudy.SimpleMovingAverage10:
                    study = new SimpleMovingAverage10();
                    break;
                case AnalyticalStudy.SimpleMovingAverage50:
                    study = new SimpleMovingAverage50();
                    break;
                case AnalyticalStudy.OnBalanceVolume:
                    study = new OnBalanceVolume();
                    break;
                case AnalyticalStudy.Stochastics:
                    study = new Stochastics();
                    break;
                case AnalyticalStudy.StandardDeviation:
                    study = new StandardDeviation();
                    break;
            }
            if (study != null)
            {
                Add(study);
            }
            return study;
        }

        /// <summary>
        /// Inserting follows the same order as Add: check attachability, insert at index, then
        /// attach. An out-of-range index is left to List.Insert to reject.
        /// </summary>
        public void Insert(int index, Study obj)
        {
            bool attached = CanAttach();
            List.Insert(index, obj);
            if (attached)
            {
                obj.Attach(Analytical);
            }
        }

        public void Remove(Study obj)
        {
            List.Remove(obj);
        }

        public bool Contains(Study obj)
        {
            return List.Contains(obj);
        }

        public void CopyTo(Study[] array, int index)
        {
            List.CopyTo(array, index);
        }

        public int IndexOf(Study obj)
        {
            return List.IndexOf(obj);
        }

        /// <summary>
        /// Returns the first study in list order whose loaded study type matches, so with
        /// duplicates the earliest one wins. Returns null when none match or the collection is
        /// empty.
        /// </summary>
        public Study FindStudy(AnalyticalStudy analyticalStudy)
        {
            Study result = null;
            foreach (Study obj in this)
            {
                if (StudiesList.LoadStudyType(obj).StudyType == analyticalStudy)
                {
                    result = obj;
                    break;
                }
            }
            return result;
        }

        /// <summary>
        /// Finds the first study of the given study type. On a match, index gets its position and
        /// the result is that study's Visible flag, so a hidden match returns false with a valid
        /// index. With no match, index is -1. Example: for [SimpleMovingAverage, hidden
        /// RelativeStrengthIndex], asking for RelativeStrengthIndex gives index 1 and false.
        /// </summary>
        internal bool HasVisibleStudy(AnalyticalStudy studyToFind, ref int index)
        {
            index = 0;
            foreach (Study study in this)
            {
                if (StudiesList.LoadStudyType(study).StudyType == studyToFind)
                {
                    return study.Visible;
                }
                // index moves forward only after a non-matching study, so it equals the matching
                // study's position in enumeration order.
                index++;
            }
            index = -1;
            return false;
        }

        /// <summary>
        /// Same contract as HasVisibleStudy, but it compares exact runtime types. GetType equality
        /// means a subclass of typeToFind does not match.
        /// </summary>
        internal bool HasVisibleStudyOfType(Type typeToFind, ref int index)
        {
            index = 0;
            foreach (Study study in this)
            {
                if (study.GetType() == typeToFind)
                {
                    return study.Visible;
                }
                index++;
            }
            index = -1;
            return false;
        }

        /// <summary>
        /// Adds CountBoundSeries over every StaticStudy and skips Volume studies when excludeVolume
        /// is true. Example: a static study with 2 bound series plus a static Volume with 1 gives
        /// 3, or 2 with excludeVolume set. Other studies add nothing.
        /// </summary>
        internal int SumStaticValues(bool excludeVolume)
        {
            int count = 0;
            foreach (Study study in List)
            {
                if (study is StaticStudy && !(excludeVolume && study is Volume))
                {
                    count += (study as StaticStudy).CountBoundSeries();
                }
            }
            return count;
        }

        /// <summary>
        /// Once the removed study is gone from the list, each remaining visible NonPricesStudy has
        /// PaneIndex assigned its own value, which runs that property's setter again.
        /// </summary>
        protected override void OnRemoveComplete(int index, object value)
        {
            foreach (Study study in this)
            {
                if (study.Visible && study is NonPricesStudy)
                {
                    (study as NonPricesStudy).PaneIndex = (study as NonPricesStudy).PaneIndex;
                }
            }
        }

        /// <summary>
        /// The study is hidden while it is still in the list, before the base removal runs.
        /// </summary>
        protected override void OnRemove(int index, object value)
        {
            ((Study)value).Hide();
            base.OnRemove(index, value);
        }

        /// <summary>
        /// Every study is hidden before the base clears the list, because afterwards this
        /// collection can no longer reach them.
        /// </summary>
        protected override void OnClear()
        {
            foreach (Study study in List)
            {
                study.Hide();
            }
            base.OnClear();
        }

        /// <summary>
        /// Kept out of IntelliSense. Each item goes through Add(Study) in array order, so each is
        /// attached separately. A null array throws when enumerated.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        new public void AddRange(Study[] items)
        {
            foreach (Study obj in items)
            {
                Add(obj);
            }
        }
    }
}
