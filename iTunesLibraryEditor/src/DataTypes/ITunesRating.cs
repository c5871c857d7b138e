/*
 * Wraps a rating byte in which each star counts 20. Built from stars, the value is clamped to 0–5
 * stars, so new ITunesRating(7) stores 100 and new ITunesRating(-1) stores 0.
 */
using System;

namespace iTunesLibraryEditor.DataTypes
{
    /// <summary>
    /// A track rating, stored as 0 to 100: 20 for each star.
    /// </summary>
    public class ITunesRating : IComparable
    {
        private byte _value;

        public ITunesRating(int stars)
        {
            _value = (byte)(Math.Max(0, Math.Min(5, stars)) * 20);
        }

        internal ITunesRating(byte value)
        {
            _value = value;
        }

        public int Stars
        {
            get
            {
                // Integer division drops part-stars, so a stored byte of 50 reads as 2 stars.
                return _value / 20;
            }
        }

        public byte Value
        {
            get
            {
                return _value;
            }
        }

        public override string ToString()
        {
            return new string('*', Stars);
        }

        public int CompareTo(object obj)
        {
            return _value.CompareTo(((ITunesRating)obj).Value);
        }
    }
}
