/*
 * Ordered list of chords treated as a value: two groups are equal when they hold equal chords in
 * the same order, and the hash is built the same way. It also carries a time-gap flag fixed at
 * construction. Its location, uniqueness and index fields can be assigned only by code inside the
 * assembly.
 */
using System;
using System.Collections.Generic;
using System.Text;

namespace Valvolio.Midi.Chords
{
    public class MidiChordGroup:List<MidiChord>
    {
        private bool _firstChordAfterTimeGap;
        private Midi.Optimizers.GroupLocations _groupLocations;
        private bool _firstInUniqueGroupList;
        private int _uniqueGroupIndex;

        public MidiChordGroup(bool FirstChordAfterTimeGap)
        {
            this.FirstChordAfterTimeGap=FirstChordAfterTimeGap;
        }

        public bool FirstChordAfterTimeGap
        {
            get { return(_firstChordAfterTimeGap); }
            private set { _firstChordAfterTimeGap=value;}
        }
        
        public Midi.Optimizers.GroupLocations GroupLocations
        {
            get { return (_groupLocations); }
            internal set { _groupLocations = value; }
        }

        public bool FirstInUniqueGroupList
        {
            get { return (_firstInUniqueGroupList); }
            internal set { _firstInUniqueGroupList = value; }
        }

        public int UniqueGroupIndex
        {
            get { return (_uniqueGroupIndex); }
            internal set { _uniqueGroupIndex = value; }
        }

        public override int GetHashCode()
        {
            int pv = 17;
            // Combines chord hashes in list order, so the same chords in another order usually
            // hash differently.
            foreach (MidiChord mc in this)
                pv = pv * 31 + mc.GetHashCode();
            return(pv);
        }

        public override bool Equals(object obj)
        {
            // obj must be a MidiChordGroup; the direct cast throws for any other type.
            MidiChordGroup c=(MidiChordGroup)obj;
            if(c.Count != Count)
                return(false);
            
            for(int i=0; i< Count; i++)
            {
                if(!this[i].Equals(c[i]))
                    return(false);
            }

            return(true);
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder("MidiChordGroup: Chords=");
            sb.Append(Count);
            return (sb.ToString());
        }
    }
}
