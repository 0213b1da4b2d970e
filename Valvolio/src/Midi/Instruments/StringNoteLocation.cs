namespace Valvolio.Midi.Instruments {
    public class StringNoteLocation : AbstractNoteLocation {

        /// <summary>
        /// Base takes fret as the major location and string as the minor, the reverse of this
        /// signature's order.
        /// </summary>
        public StringNoteLocation(int StringNo, int FretNo)
            : base(FretNo, StringNo) { }

        public StringNoteLocation(int StringNo, int FretNo, int[] TuningAdjustment)
            : base(FretNo, StringNo) {
            // Strings are numbered from 1, so string N reads index N-1; a null or short array, or
            // string 0, leaves the adjustment at its base value.
            if (TuningAdjustment != null && StringNo > 0 && TuningAdjustment.Length >= StringNo)
                this.TuningAdjustment = TuningAdjustment[StringNo - 1];
        }

        /// <summary>
        /// Unable to bend open strings, bending of muted strings isn't allowed
        /// </summary>
        public override bool IsBendable {
            get {
                return !IsOpenString;
            }
        }

        /// <summary>
        /// Fret 0 means the string sounds unfretted, which is why it cannot be bent.
        /// </summary>
        public bool IsOpenString{
            get {
                return FretNo == 0;
            }
        }

        public int FretNo {
            get {
                return LocationMajor;
            }
        }
        public int StringNo {
            get {
                return LocationMinor;
            }
        }

        /// <summary>
        /// Tuning offset is added to the fret, e.g. fret 3 with adjustment -2 costs 1, so retuned
        /// strings can rank ahead of higher frets.
        /// </summary>
        public override int CostMajor {
            get {
                // force it to sort closer to the top.
                // since the instrument has defined position sensitivity
                // this won't kill the strategy.
                return FretNo+TuningAdjustment;
            }
        }

        /// <summary>
        /// Ties on CostMajor fall back to string number.
        /// </summary>
        public override int CostMinor {
            get {
                return StringNo;
            }
        }

    }
}
