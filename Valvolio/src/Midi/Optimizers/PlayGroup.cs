/*
 * Represents one sequence of chord locations for a whole chord group, as a list of PlayChord. Its
 * min, max and midpoint work on the chords' midpoints rather than on single notes, with the same
 * negative-sentinel caching as PlayChord. The group cost on each axis is the spread of those chord
 * midpoints, so a sequence whose chords stay near one another has a lower cost. CompareTo supplies
 * the ordering of groups and takes the first axis to compare from the instrument's OptimizedAxis.
 * GroupLocations collects groups in a heap of this type.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Valvolio.Midi.Instruments;

namespace Valvolio.Midi.Optimizers
{
    public class PlayGroup : List<PlayChord>, IComparable<PlayGroup>
    {
        /// <summary>
        /// As in PlayChord, a negative value means the field has not been computed yet.
        /// </summary>
        int _averageLocationMajor = -999999999; 
        int _averageLocationMinor = -999999999; 

        int _maxMajorLocation = -999999999; 
        int _minMajorLocation = -999999999; 
        int _maxMinorLocation = -999999999; 
        int _minMinorLocation = -999999999; 
      
        #region Constructors

        public PlayGroup (AbstractInstrument Instrument)
        {
            this.Instrument = Instrument;
        }

        #endregion Constructors

        #region Properties

        public AbstractInstrument Instrument { get; private set; }

        #endregion Properties

        #region Methods

        #region Private

        /// <summary>
        /// The extremes are taken over each chord's AverageLocationMajor, which is already in
        /// thousandths; an empty group stores 0 for both. Once the stored max is zero or more, the
        /// scan is skipped.
        /// </summary>
        private void GetMinMaxMajor(ref int maxMajorLocation, ref int minMajorLocation)
        {
            if (_maxMajorLocation < 0)
            {
                if (this.Count > 0)
                {
                    _maxMajorLocation = -99999999;
                    _minMajorLocation = 999999999;
                    foreach (PlayChord nl in this)
                    {
                        if (nl.AverageLocationMajor > _maxMajorLocation)
                            _maxMajorLocation = nl.AverageLocationMajor;

                        if (nl.AverageLocationMajor < _minMajorLocation)
                            _minMajorLocation = nl.AverageLocationMajor;
                    }
                }
                else
                    _maxMajorLocation = _minMajorLocation = 0;
            }
            maxMajorLocation = _maxMajorLocation;
            minMajorLocation = _minMajorLocation;
        }

        private void GetMinMaxMinor(ref int maxMinorLocation, ref int minMinorLocation)
        {
            if (_maxMinorLocation < 0)
            {
                if (this.Count > 0)
                {
                    _maxMinorLocation = -999999999;
                    _minMinorLocation = 999999999;
                    foreach (PlayChord nl in this)
                    {
                        if (nl.AverageLocationMinor > _maxMinorLocation)
                            _maxMinorLocation = nl.AverageLocationMinor;

                        if (nl.AverageLocationMinor < _minMinorLocation)
                            _minMinorLocation = nl.AverageLocationMinor;
                    }
                }
                else
                    _maxMinorLocation = _minMinorLocation = 0;
            }
            maxMinorLocation = _maxMinorLocation;
            minMinorLocation = _minMinorLocation;
        }

        /// <summary>
        /// This is the spread of the chord midpoints: chords averaging 3500 and 6000 major give a
        /// major cost of 2500. The refs stay as passed when the group is empty.
        /// </summary>
        private void GetGroupCost(ref int majorCost, ref int minorCost)
        {
            if (this.Count > 0)
            {
                int maxMajor = -1;
                int minMajor = 999999999;

                int maxMinor = -1;
                int minMinor = 999999999;

                GetMinMaxMajor(ref maxMajor, ref minMajor);
                GetMinMaxMinor(ref maxMinor, ref minMinor);

                majorCost = maxMajor - minMajor;
                minorCost = maxMinor - minMinor;
            }
        }

        #endregion Private

        #endregion Methods

        #region Properties

        internal int AverageLocationMajor
        {
            get
            {
                if (_averageLocationMajor < 0)
                {
                    if (this.Count > 0)
                    {
                        int maxMajor = -1;
                        int minMajor = 999999999;
                        GetMinMaxMajor(ref maxMajor, ref minMajor);
                        // Scales by 1000 again on top of the chords' thousandths. Chord midpoints
                        // 3500 and 5500 give 4500 × 1000 = 4,500,000, so a raw position p
                        // contributes about p × 1,000,000.
                        _averageLocationMajor = (int)((minMajor + ((maxMajor - minMajor) / 2.0)) * 1000);
                    }
                    else
                        _averageLocationMajor = 0;
                }
                return _averageLocationMajor;
            }
        }

        internal int AverageLocationMinor
        {
            get
            {
                if (_averageLocationMinor < 0)
                {
                    if (this.Count > 0)
                    {
                        int maxMinor = -1;
                        int minMinor = 999999999;
                        GetMinMaxMinor(ref maxMinor, ref minMinor);

                        // This value is returned without being stored, so each read recomputes it
                        // from the cached extremes.
                        return (int)((minMinor + ((maxMinor - minMinor) / 2.0)) * 1000);
                    }
                    _averageLocationMinor = 0;
                }
                return _averageLocationMinor;
            }
        }

        #endregion Properties

        #region IComparable<PlayGroup> Members

        /// <summary>
        /// Uses the same three-step ordering as PlayChord.CompareTo, applied to group spreads and
        /// midpoints. Under the Minor axis, with equal spreads, minor midpoints 4,000,000 and
        /// 4,500,000 return -1.
        /// </summary>
        public int CompareTo(PlayGroup other)
        {
            int majorCost1 = 0;
            int minorCost1 = 0;
            int majorCost2 = 0;
            int minorCost2 = 0;
            GetGroupCost(ref majorCost1, ref minorCost1);
            other.GetGroupCost(ref majorCost2, ref minorCost2);

            if (this.Instrument.OptimizedAxis == AbstractInstrument.OptimizeAxis.Minor)
            {
                if (minorCost1 < minorCost2)
                    return -1;
                else if (minorCost1 == minorCost2)
                {
                    if (majorCost1 < majorCost2)
                        return -1;
                    else if (majorCost1 == majorCost2)
                    {
                        float minorAvg1 = this.AverageLocationMinor;
                        float minorAvg2 = other.AverageLocationMinor;

                        if (minorAvg1 < minorAvg2)
                            return -1;
                        else if (minorAvg1 == minorAvg2)
                        {
                            return 0;
                        }
                    }
                }
            }
            else
            {

                if (majorCost1 < majorCost2)
                    return -1;
                else if (majorCost1 == majorCost2)
                {
                    if (minorCost1 < minorCost2)
                        return -1;
                    else if (minorCost1 == minorCost2)
                    {
                        float majorAvg1 = this.AverageLocationMajor;
                        float majorAvg2 = other.AverageLocationMajor;

                        if (majorAvg1 < majorAvg2)
                            return -1;
                        else if (majorAvg1 == majorAvg2)
                        {
                            return 0;
                        }
                    }
                }
            }
            return 1;
        }

        #endregion

        /// <summary>
        /// Chords at 3500/1500 and 6000/1500 print as "Group(2) Cost=2500/0 Avg=4750000/1500000".
        /// </summary>
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            int majorCost = 0;
            int minorCost = 0;
            this.GetGroupCost(ref majorCost, ref minorCost);

            sb.Append("Group(");
            sb.Append(this.Count);
            sb.Append(") Cost=");
            sb.Append(majorCost);
            sb.Append("/");
            sb.Append(minorCost);
            sb.Append(" Avg=");
            sb.Append(this.AverageLocationMajor);
            sb.Append("/");
            sb.Append(this.AverageLocationMinor);
            return sb.ToString();
        }

    }
}
