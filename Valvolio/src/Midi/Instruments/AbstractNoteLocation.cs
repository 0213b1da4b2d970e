/*
 * Describes one place where a note can be played as a pair of coordinates, LocationMajor and
 * LocationMinor, plus a tuning adjustment. Cost, bend and slide information come from virtual
 * properties whose base values are neutral: zero cost, bendable, no bend value and no slide in.
 * Cost adds the two axis costs, and CompareTo orders by that total, so sorting a list of locations
 * puts the cheapest first. ToString prints the two coordinates.
 */
using System;
using System.Text;

namespace Valvolio.Midi.Instruments
{ 
    //============================================================
    //============================================================
    //============================================================
    public abstract class AbstractNoteLocation : IComparable<AbstractNoteLocation>
    {
        /// <summary>
        /// Open string preferences are declared here; nothing in this class reads them.
        /// </summary>
        public enum OpenStringOptions { DontCare, AlwaysUse, Favor, Avoid }
        //============================================================
        public AbstractNoteLocation(int LocationMajor, int LocationMinor)
            : base ()
        {
            // The coordinates are fixed here; their setters are private, so no other type,
            // subclasses included, can move a location after construction.
            this.LocationMajor = LocationMajor;
            this.LocationMinor = LocationMinor;
        }

        //============================================================
        internal int LocationMajor { get; private set; }
        internal int LocationMinor { get; private set; }
        /// <summary>
        /// Unlike the coordinates, TuningAdjustment has an internal setter and stays 0 until code
        /// in the assembly assigns it.
        /// </summary>
        internal int TuningAdjustment { get; set; }
        //============================================================
        //============================================================
        //============================================================

        public virtual int CostMajor
        {
            // The base location costs nothing on either axis; subclasses give real costs.
            get { return 0; }
        }
        //=============================================================
        public virtual int CostMinor
        {
            get { return 0; }
        }
        //=============================================================
        public virtual int Cost
        {
            // Overriding either axis cost also changes Cost and so the CompareTo order without
            // overriding Cost itself, e.g. CostMajor 3 and CostMinor 2 give 5.
            get { return CostMajor + CostMinor; }
        }
        //=============================================================
        public virtual bool IsBendable
        {
            get { return true;  }
        }
        //=============================================================
        public virtual int BendValue
        {
            get { return 0; }
        }
        //=============================================================
        public virtual bool SliderIn
        {
            get { return false; }
        }
        //=============================================================
        //=============================================================
        //=============================================================
        public int CompareTo(AbstractNoteLocation other)
        {
            // Orders locations by total cost, cheapest first.
            return this.Cost.CompareTo(other.Cost);
        }
        //=============================================================

        public override string ToString()
        {
            // Only the coordinates are shown, e.g. major 4 and minor 7 give "4/7";
            // TuningAdjustment and the costs are left out.
            StringBuilder displayValue = new StringBuilder();
            displayValue.Append(LocationMajor);
            displayValue.Append("/");
            displayValue.Append(LocationMinor);
            return displayValue.ToString();
        }
    }
}
