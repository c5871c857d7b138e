// Stand-in for the PodLib iPod library: the errors Tracks.Add reports.
using System;
using PodLib.Parsers.iTunesDB;

namespace PodLib.Exceptions
{
    public class IPodNotFoundException : Exception
    {
        public IPodNotFoundException(string message) : base(message)
        {
        }
    }

    public class OutOfDiskSpaceException : Exception
    {
        public OutOfDiskSpaceException(string message) : base(message)
        {
        }
    }

    public class TrackAlreadyExistsException : Exception
    {
        public TrackAlreadyExistsException(Track existingTrack)
            : base("The song is already on the iPod: " + existingTrack.Title + " by " + existingTrack.Artist)
        {
            ExistingTrack = existingTrack;
        }

        public Track ExistingTrack { get; }
    }
}
