/*
 * ParseException reports a binary layout that does not match what a reader expects, and
 * TrackAlreadyExistsException carries the library track that an add found already present.
 */
using System;

namespace iTunesLibraryEditor.Exceptions
{
    public class ParseException : Exception
    {
        public ParseException(string message) : base(message) { }
    }

    public class TrackAlreadyExistsException : Exception
    {
        public Track ExistingTrack { get; private set; }

        public TrackAlreadyExistsException(Track track) : base("This item already exists in your iTunes Library") 
        { 
            ExistingTrack = track;
        }
    }
}
