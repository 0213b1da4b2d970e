// Stands in for Pchp.Core.PhpHashtable, PhpArray, IntStringKey, CommonPhpArrayKeys and IPhpEnumerator of the
// Peachpie runtime (package Peachpie.Runtime, not served here): PHP's ordered array with its key rules,
// a numeric string key such as "7" is the int key 7, and appended items take the next free int key.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;

namespace Pchp.Core
{
    /// <summary>An array key, an int or a string; a string in canonical decimal int form becomes the int.</summary>
    public readonly struct IntStringKey : IEquatable<IntStringKey>
    {
        readonly long _int;
        readonly string _string;

        public IntStringKey(long key) { _int = key; _string = null; }

        public IntStringKey(string key)
        {
            if (TryParseIntKey(key ?? "", out long l)) { _int = l; _string = null; }
            else { _int = 0; _string = key ?? ""; }
        }

        public bool IsInteger => _string == null;
        public long Integer => _int;

        /// <summary>"0", "7", "-3" are int keys; "07", "+3", "1.5", " 1" stay strings.</summary>
        static bool TryParseIntKey(string s, out long value)
        {
            value = 0;
            if (s.Length == 0 || s.Length > 20) return false;
            int i = s[0] == '-' ? 1 : 0;
            if (i == s.Length || (s[i] == '0' && s.Length > i + 1) || (i == 1 && s == "-0")) return false;
            for (int j = i; j < s.Length; j++) if (s[j] < '0' || s[j] > '9') return false;
            return long.TryParse(s, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, out value);
        }

        public static implicit operator IntStringKey(string key) => new IntStringKey(key);
        public static implicit operator IntStringKey(long key) => new IntStringKey(key);

        public bool Equals(IntStringKey other) => _int == other._int && _string == other._string;
        public override bool Equals(object obj) => obj is IntStringKey k && Equals(k);
        public override int GetHashCode() => _string != null ? _string.GetHashCode() : _int.GetHashCode();
        public override string ToString() => _string ?? _int.ToString(CultureInfo.InvariantCulture);
        public PhpValue ToPhpValue() => _string != null ? PhpValue.Create(_string) : PhpValue.Create(_int);
    }

    /// <summary>Keys the compiled scripts use often.</summary>
    public static class CommonPhpArrayKeys
    {
        public static readonly IntStringKey a = new IntStringKey("a"), b = new IntStringKey("b"), c = new IntStringKey("c"),
            i = new IntStringKey("i"), q = new IntStringKey("q"), x = new IntStringKey("x"),
            type = new IntStringKey("type"), name = new IntStringKey("name"), result = new IntStringKey("result");
    }

    /// <summary>An ordered map of keys to values in insertion order.</summary>
    public class PhpHashtable : IEnumerable<KeyValuePair<IntStringKey, PhpValue>>
    {
        readonly List<KeyValuePair<IntStringKey, PhpValue>> _entries;
        readonly Dictionary<IntStringKey, int> _index;
        long _nextFreeKey;

        public PhpHashtable() : this(0) { }

        public PhpHashtable(int capacity)
        {
            _entries = new List<KeyValuePair<IntStringKey, PhpValue>>(capacity);
            _index = new Dictionary<IntStringKey, int>(capacity);
        }

        public int Count => _entries.Count;

        public bool TryGetValue(IntStringKey key, out PhpValue value)
        {
            if (_index.TryGetValue(key, out int i)) { value = _entries[i].Value; return true; }
            value = PhpValue.Null;
            return false;
        }

        /// <summary>Reading a missing key gives null, as PHP does (with a warning).</summary>
        public PhpValue this[IntStringKey key]
        {
            get => TryGetValue(key, out var value) ? value : PhpValue.Null;
            set => SetItemValue(key, value);
        }

        public PhpValue this[string key] => this[new IntStringKey(key)];

        public void SetItemValue(IntStringKey key, PhpValue value)
        {
            if (_index.TryGetValue(key, out int i)) { _entries[i] = new KeyValuePair<IntStringKey, PhpValue>(key, value); return; }
            _index.Add(key, _entries.Count);
            _entries.Add(new KeyValuePair<IntStringKey, PhpValue>(key, value));
            if (key.IsInteger && key.Integer >= _nextFreeKey) _nextFreeKey = key.Integer == long.MaxValue ? long.MaxValue : key.Integer + 1;
        }

        public void Add(IntStringKey key, PhpValue value) => SetItemValue(key, value);

        /// <summary>$a[] = value: appends under the next free int key.</summary>
        public void Add(PhpValue value) => SetItemValue(new IntStringKey(_nextFreeKey), value);

        public IEnumerator<KeyValuePair<IntStringKey, PhpValue>> GetEnumerator() => _entries.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    /// <summary>The PHP array.</summary>
    public class PhpArray : PhpHashtable
    {
        public PhpArray() { }

        public PhpArray(int capacity) : base(capacity) { }

        public static PhpArray NewEmpty() => new PhpArray();

        public void AddValue(PhpValue value) => Add(value);

        /// <summary>A copy with nested arrays copied too (PHP's by-value assignment); objects are shared.</summary>
        public PhpArray DeepCopy()
        {
            var copy = new PhpArray(Count);
            foreach (var entry in this) copy.SetItemValue(entry.Key, entry.Value.DeepCopy());
            return copy;
        }

        /// <summary>$a[key][] = ...: the array under key, made when the key is unset or null.</summary>
        public PhpArray EnsureItemArray(IntStringKey key)
        {
            var item = this[key].ArrayOrNull();
            if (item == null)
            {
                if (!this[key].IsNull) throw new InvalidOperationException("Cannot use a scalar value as an array");
                item = new PhpArray();
                SetItemValue(key, item);
            }
            return item;
        }
    }

    /// <summary>The enumerator of a PHP foreach.</summary>
    public interface IPhpEnumerator : IEnumerator, IDisposable
    {
        PhpValue CurrentValue { get; }
    }
}
