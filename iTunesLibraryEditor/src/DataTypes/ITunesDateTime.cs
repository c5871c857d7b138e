/*
 * Pairs an unsigned timestamp with the DateTime it converts to through Helpers, so both forms can
 * be read whichever one built the value.
 */
using System;

namespace iTunesLibraryEditor.DataTypes
{
    public class ITunesDateTime: IComparable
    {
        private uint _timeStamp;
        private DateTime _dateTime;

        public ITunesDateTime(uint timestamp)
        {
            _dateTime = Helpers.GetDateTimeFromTimeStamp(timestamp);
            _timeStamp = timestamp;
        }

        public ITunesDateTime(DateTime date)
        {
            _dateTime = date;
            _timeStamp = Helpers.GetTimeStampFromDate(_dateTime);
        }

        public DateTime DateTime
        {
            get
            {
                return _dateTime;
            }
        }

        public uint TimeStamp
        {
            get
            {
                return _timeStamp;
            }
        }

        public override string ToString()
        {
            // A zero timestamp is shown as an empty string instead of its converted date.
            if (_timeStamp == default(uint))
            {
                return string.Empty;
            }
            return this._dateTime.ToString();
        }

        /// <summary>
        /// Orders by the raw timestamp; the argument must be an ITunesDateTime or the cast throws.
        /// </summary>
        public int CompareTo(object obj)
        {
            return _timeStamp.CompareTo(((ITunesDateTime)obj).TimeStamp);
        }
    }
}
