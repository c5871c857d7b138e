// Stand-in for the audio player control (AudioDjStudio) and the sound editor control
// (AudioSoundEditor), written from this program's calls. Playback is a device: the player plays
// nothing. The online cover lookup is a server: it finds nothing ("").
using System;
using System.Windows.Forms;

namespace AudioDjStudio
{
    public enum enumErrorCodes { ERR_NOERROR = 0 }
    public enum enumCdCoverSizes { UseSmallestAvailable = 0, COVER_SIZE_MEDIUM = 1, COVER_SIZE_LARGE = 2 }

    [Serializable]
    public class FaderObject { }

    public class SoundLyricsAvailableEventArgs : EventArgs { public enumErrorCodes nResult; }

    public class AudioDjStudio : UserControl
    {
#pragma warning disable 67 // no sound is loaded, so no lyrics arrive
        public event EventHandler<SoundLyricsAvailableEventArgs> SoundLyricsAvailable;
#pragma warning restore 67

        public FaderObject Fader { get; set; } = new FaderObject();
        public enumErrorCodes LastError { get; set; }

        public enumErrorCodes InitSoundSystem(int nPlayers, int nOutput, int nReserved1, int nReserved2, int nReserved3, int nReserved4) => LastError = enumErrorCodes.ERR_NOERROR;

        public string CdAlbumCoverFileGetSync(string strArtist, string strAlbum, string strTitle, enumCdCoverSizes nSize) => "";
    }
}

namespace AudioSoundEditor
{
    public class AudioSoundEditor : UserControl
    {
        public global::AudioSoundRecorder.enumErrorCodes LastError { get; }
    }
}

namespace AudioSoundEditor.Audio
{
    // The program imports this namespace and uses nothing from it.
    class Unused { }
}
