/*
 * Opens the library named by the first argument and prints its version, music folder, tracks and
 * playlists. It stops there unless a second argument names a file to add. If one is given, and the
 * library reports that it can be written back, it adds the file, or reuses the track that already
 * has it. It then puts that track in a playlist created on first use, backs up and saves.
 */
using System;
using iTunesLibraryEditor;
using iTunesLibraryEditor.Exceptions;

// Usage: Example.exe "path/to/iTunes Library.itl" [music file to add]
// Lists the library, then adds the file to it and to a playlist "Added by Example", and saves.
class Example
{
    static void Main(string[] args)
    {
        var library = new iTunesLibrary(args[0]);
        Console.WriteLine("iTunes " + library.Version + ", music folder " + library.MusicFolderLocation);

        foreach (Track track in library.Tracks)
        {
            Console.WriteLine("{0}  {1} - {2} ({3})  {4}", track.Id, track.Artist, track.Title, track.Album, track.FilePath);
        }
        foreach (Playlist playlist in library.Playlists)
        {
            Console.WriteLine("Playlist {0}: {1} tracks{2}", playlist.Name, playlist.Tracks.Count, playlist.IsSmartPlaylist ? " (smart)" : "");
        }

        if (args.Length < 2)
        {
            return;
        }
        if (!library.IsCompatible)
        {
            Console.WriteLine("This library cannot be written safely; nothing changed.");
            return;
        }

        Track added;
        try
        {
            added = library.Tracks.Add(args[1]);
        }
        catch (TrackAlreadyExistsException ex)
        {
            // A file that is already in the library is not treated as an error; its existing track
            // is reused, so the example can be run again with the same file.
            added = ex.ExistingTrack;
        }
        // On a second run the playlist is found by name, so no second playlist with the same name
        // is added.
        var list = library.Playlists.GetPlaylistByName("Added by Example") ?? library.Playlists.Add("Added by Example");
        // Skipping a track that is already listed keeps repeated runs from giving it a second
        // entry.
        if (!list.ContainsTrack(added))
        {
            list.AddTrack(added);
        }

        library.Backup();
        library.SaveChanges();
        Console.WriteLine("Saved with " + added.Title);
    }
}
