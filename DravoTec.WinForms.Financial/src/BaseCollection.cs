/*
 * Base for the chart's typed collections. It keeps an optional Analytical link and exposes the
 * owner chart only while that link reports attached. Subclasses call CanAttach before storing an
 * item, and that call also prepares the owner chart's data.
 */
namespace DravoTec.WinForms.Financial
{
	using System.ComponentModel;
	using System.ComponentModel.Design;
	using System.ComponentModel.Design.Serialization;
	using System.Drawing.Design;
    using System.Collections;
    using DravoTec.WinForms;
    using DravoTec.WinForms.Internal;
    using DravoTec.WinForms.Designer;
    using DravoTec.WinForms.CategBar;

    public class BaseCollection: CollectionBase
    {
        private Analytical analytical;

        public BaseCollection()
        {
            analytical = null;
        }

        public BaseCollection(Analytical analytical)
        {
            this.analytical = analytical;
        }

        protected Analytical Analytical 
        {
            get 
            {
                return analytical; 
            }
            set
            {
                analytical = value;
            }
        }

        /// <summary>
        /// Null when there is no Analytical or it is not attached, so callers must check attachment
        /// before using the result.
        /// </summary>
        protected Financial FinancialExtension
        {
            get
            {
                if (analytical != null && analytical.IsAttached)
                    return analytical.OwnerChart;
                return null;
            }
        }

        /// <summary>
        /// Besides reporting attachment, this calls PrepareRandomData on the owner chart whenever
        /// it is attached, so every call has that side effect.
        /// </summary>
        protected virtual bool CanAttach()
        {
            bool attached = false;
            if (analytical != null)
            {
                attached = analytical.IsAttached;
                if (attached)
                {
                    analytical.OwnerChart.PrepareRandomData();
                }
            }

            return attached;
        }

        /// <summary>
        /// Hides the inherited Capacity from the property grid; get and set pass straight through
        /// to CollectionBase.
        /// </summary>
        [Browsable(false)]
        new public int Capacity
        {
            get
            {
                return base.Capacity;
            }
            set
            {
                base.Capacity = value;
            }
        }
    }
}
