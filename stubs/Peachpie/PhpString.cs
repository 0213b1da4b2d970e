// Stands in for Pchp.Core.PhpString and PhpString.Blob of the Peachpie runtime (package Peachpie.Runtime, not
// served here): a PHP string built by concatenation; a null one is what a failed string function gives.
using System.Text;

namespace Pchp.Core
{
    public readonly struct PhpString
    {
        readonly string _value;

        public PhpString(string value) { _value = value; }

        public PhpString(Blob blob) { _value = blob.ToString(); }

        public static bool IsNull(PhpString value) => value._value == null;

        public static implicit operator PhpString(string value) => new PhpString(value);

        public override string ToString() => _value ?? "";

        public string ToString(Context ctx) => _value;

        /// <summary>The parts of a concatenation, joined when the string is made.</summary>
        public sealed class Blob
        {
            readonly StringBuilder _text;

            public Blob() { _text = new StringBuilder(); }

            public Blob(int capacity) { _text = new StringBuilder(capacity * 8); }

            public void Add(string value) => _text.Append(value);

            /// <summary>Appends the value as PHP converts it to string (null and false add nothing).</summary>
            public void Add(PhpValue value, Context ctx) => _text.Append(value.ToString(ctx));

            public override string ToString() => _text.ToString();
        }
    }
}
