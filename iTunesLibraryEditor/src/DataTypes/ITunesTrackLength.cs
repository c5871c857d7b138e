/*
 * Holds a track length in milliseconds together with a display string that is built once, at
 * construction, from the whole seconds.
 */
using System;

namespace iTunesLibraryEditor.DataTypes
{
    public class ITunesTrackLength : IComparable
    {
        private uint _trackLengthMSecs;
        private string _trackLengthMinsSecs;

        public ITunesTrackLength(uint trackLengthInMSecs)
        {
            _trackLengthMSecs = trackLengthInMSecs;
            _trackLengthMinsSecs = Helpers.GetTimeString(this.Seconds);
        }

        public ITunesTrackLength(int trackLengthInMSecs) : this((uint)trackLengthInMSecs) { }

        public uint Seconds
        {
            get
            {
                // Integer division drops the remainder, e.g. 215750 ms gives 215.
                return _trackLengthMSecs / 1000;
            }
        }

        public uint MilliSeconds
        {
            get
            {
                return _trackLengthMSecs;
            }
        }

        public override string ToString()
        {
            return _trackLengthMinsSecs;
        }

        /// <summary>
        /// Compares milliseconds, so two lengths with the same display string can still differ; an
        /// argument that is not an ITunesTrackLength makes the cast throw.
        /// </summary>
        public int CompareTo(object obj)
        {
            return _trackLengthMSecs.CompareTo(((ITunesTrackLength)obj).MilliSeconds);
        }
    }
}
