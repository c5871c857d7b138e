// Stand-in for the audio recorder control library: the enums, encoder settings and event
// arguments that this program's calls use, written from those calls. Several names for one
// setting share one value.
using System;
using Microsoft.VisualBasic.CompilerServices;

namespace AudioSoundRecorder
{
    public enum enumErrorCodes
    {
        ERR_NOERROR = 0,
        ERR_INVALID_PARAMETER = -1,
        ERR_BUSY = -2,
        ERR_UNSUPPORTED_FORMAT = -3,
        ERR_ENCODER_NOT_FOUND = -4,
        ERR_ENCODE_FAILED = -5,
        ERR_RDCD_NoMedia = -60,
        // The callers check -83 for a source that cannot be decoded.
        ERR_SOURCE_UNREADABLE = -83,
    }

    public enum enumEncodingFormats
    {
        ENCODING_FORMAT_WAV = 0, ENCODING_FORMAT_MP3 = 1, ENCODING_FORMAT_OGG = 2, ENCODING_FORMAT_WMA = 3,
        ENCODING_FORMAT_AAC = 4, ENCODING_FORMAT_FLAC = 5, ENCODING_FORMAT_AIFF = 6, ENCODING_FORMAT_AU = 7,
        ENCODING_FORMAT_CAF = 8, ENCODING_FORMAT_IRCAM = 9, ENCODING_FORMAT_NIST = 10, ENCODING_FORMAT_PAF = 11,
        ENCODING_FORMAT_PVF = 12, ENCODING_FORMAT_RAW = 13, ENCODING_FORMAT_SVX = 14, ENCODING_FORMAT_VOC = 15,
    }

    public enum enumMp3EncodeModes { Default = 0, Auto = 0, Vbr = 1, eMP3_MODE_VBR = 1, Cbr = 2, UseCbr = 2, ABR = 3, MP3_ENCODE_PRESETS = 4, MP3Presets = 4 }

    // 1 is the best quality, then 2 and 3 (the callers also set these numbers directly).
    public enum enumMp3EncodePresets
    {
        None = 0, Default = 0,
        Preset320k = 1, Cbr320kbps = 1, MP3_PRESET_INSANE = 1, VeryHigh = 1,
        Preset192k = 2, Cbr192kbps = 2, MP3_PRESET_EXTREME = 2, High = 2, Abr192 = 2,
        Preset128k = 3, Cbr128kbps = 3, MP3_PRESET_STANDARD = 3, Medium = 3, Abr128 = 3,
        Abr256 = 4, Portable = 5,
    }

    public enum enumAacEncodeModes { Default = 0, Automatic = 0, OneStep = 0, eAAC_DEFAULT = 0, AACDefault = 0, Vbr = 1, AAC_ENCODE_VBR = 1, AAC_ENCODE_QUALITY = 1, LC_CBR = 2, ABR = 3 }
    public enum enumOggEncodeModes { Default = 0, Auto = 0, Vbr = 1, OGGvbr = 1, eOGG_MODE_QUALITY = 1, OGG_ENCODE_QUALITY = 1 }
    public enum enumWmaEncodeModes { Default = 0, Auto = 0, Vbr = 1, eWMA_MODE_QUALITY = 1, WMA_ENCODE_VBR_QUALITY = 1, WMA2Pass = 2 }

    // The sample kinds that the PCM-style encode modes below stand for.
    static class K { public const int Default = 0, Adpcm = 2, Ulaw = 3, Bit8 = 8, Bit16 = 16, Bit24 = 24, Bit32 = 32, Float32 = 33; }

    public enum enumWavEncodeModes
    {
        OneStep = K.Default, PCM = K.Bit16, Pcm16bit48khzStereo = K.Bit16, WAV_ENCODE_PCM = K.Bit16, Lossless = K.Bit16,
        WAV_ENCODE_PCM_S16 = K.Bit16, WAV_ENCODE_PCM_S24 = K.Bit24, WAV_ENCODE_PCM_S32 = K.Bit32,
        WAV_ENCODE_PCM_U8 = K.Bit8, WAVADPCM = K.Adpcm, WAVMULAW = K.Ulaw,
    }
    public enum enumAIFFEncodeModes
    {
        OneStepForceNoLibrary = K.Default, AIFFMode = K.Default, Pcm16bit441khzStereo = K.Bit16, AIFF_ENCODE_PCM_S16 = K.Bit16,
        AIFF_ENCODE_PCM_S24 = K.Bit24, AIFF_ENCODE_PCM_S32 = K.Bit32, AIFF_ENCODE_PCM_U8 = K.Bit8, AIFFADPCM = K.Adpcm, AIFFULAW = K.Ulaw,
    }
    public enum enumAUEncodeModes { AU_ENCODE_PCM_S16 = K.Bit16, AU_ENCODE_PCM_S24 = K.Bit24, AU_ENCODE_PCM_S32 = K.Bit32, AU_ENCODE_PCM_S8 = K.Bit8, AUADPCM = K.Adpcm, AUULAW = K.Ulaw }
    public enum enumCAFEncodeModes
    {
        OneStep = K.Default, LPCM = K.Bit16, PcmInt16bit441khzStereo = K.Bit16, CAF_ENCODE_PCM_S16 = K.Bit16,
        CAF_ENCODE_PCM_S24 = K.Bit24, CAF_ENCODE_PCM_S32 = K.Bit32, CAF_ENCODE_PCM_S8 = K.Bit8, CAFFLOAT = K.Float32,
    }
    public enum enumFLACEncodeModes { FLAC_ENCODE_PCM_S8 = K.Bit8, FLAC_ENCODE_PCM_S16 = K.Bit16, FLAC_ENCODE_PCM_S24 = K.Bit24 }
    public enum enumIRCAMEncodeModes { IRCAMSunInt16 = K.Bit16, IRCAMVAXInt16 = K.Bit16, IRCAM_ENCODE_PCM_S16 = K.Bit16, IRCAM_ENCODE_PCM_S24 = K.Bit24, IRCAM_ENCODE_PCM_S32 = K.Bit32, IRCAMVAXFloat32 = K.Float32 }
    public enum enumNISTEncodeModes { NIST_ENCODE_PCM_S16 = K.Bit16, NIST_ENCODE_PCM_S24 = K.Bit24, NIST_ENCODE_PCM_S32 = K.Bit32, NIST_ENCODE_PCM_S8 = K.Bit8, NISTULaw = K.Ulaw }
    public enum enumPAFEncodeModes { PAF_ENCODE_PCM_S16 = K.Bit16, PAF_ENCODE_PCM_S24 = K.Bit24, PAFPCM32Int = K.Bit32, PAF_ENCODE_PCM_S8 = K.Bit8 }
    public enum enumPVFEncodeModes { PVF_ENCODE_PCM_S8 = K.Bit8, PVF_ENCODE_PCM_S16 = K.Bit16, PVF_ENCODE_PCM_S32 = K.Bit32 }
    public enum enumRAWEncodeModes { RAW_ENCODE_PCM_S8 = K.Bit8, RAW_ENCODE_PCM_S16 = K.Bit16, RAW_ENCODE_PCM_S24 = K.Bit24, RAW_ENCODE_PCM_S32 = K.Bit32 }
    public enum enumSVXEncodeModes { SVX_ENCODE_PCM_S8 = K.Bit8, VX8BitFibonacci = K.Adpcm, SVX_ENCODE_PCM_S16 = K.Bit16 }
    public enum enumVOCEncodeModes { VOC_ENCODE_PCM_U8 = K.Bit8, VOC_ENCODE_PCM_S16 = K.Bit16 }

    public enum enumCdStatus { UNKNOWN = 0, CD_MEDIA_CHANGED = 1 }
    public enum enumCddbAlbumInfo { Artist, Album, Genre, Year }

    // A module, so that "AudioSoundRecorder.enumCdCoverSizes" resolves in Visual Basic while a
    // bare "enumCdCoverSizes" in a file that imports both control namespaces means the one of
    // AudioDjStudio.
    [StandardModule]
    public static class CdCovers
    {
        public enum enumCdCoverSizes { COVER_SIZE_MEDIUM = 1, COVER_SIZE_LARGE = 2 }
    }

    public class ModeSettings<T> where T : struct { public T EncodeMode { get; set; } }
    public class QualitySettings<T> : ModeSettings<T> where T : struct { public float Quality { get; set; } }
    public class Mp3Settings : ModeSettings<enumMp3EncodeModes> { public enumMp3EncodePresets Preset { get; set; } }
    public class AacSettings : QualitySettings<enumAacEncodeModes> { public bool WrapInMP4 { get; set; } }

    public class EncodeFormatSettings
    {
        public enumEncodingFormats ForRecording { get; set; } = enumEncodingFormats.ENCODING_FORMAT_MP3;
        public Mp3Settings MP3 { get; } = new Mp3Settings();
        public AacSettings AAC { get; } = new AacSettings();
        public QualitySettings<enumOggEncodeModes> OGG { get; } = new QualitySettings<enumOggEncodeModes> { Quality = 3 };
        public QualitySettings<enumWmaEncodeModes> WMA { get; } = new QualitySettings<enumWmaEncodeModes> { Quality = 100 };
        public ModeSettings<enumWavEncodeModes> WAV { get; } = new ModeSettings<enumWavEncodeModes>();
        public ModeSettings<enumAIFFEncodeModes> AIFF { get; } = new ModeSettings<enumAIFFEncodeModes>();
        public ModeSettings<enumAUEncodeModes> AU { get; } = new ModeSettings<enumAUEncodeModes>();
        public ModeSettings<enumCAFEncodeModes> CAF { get; } = new ModeSettings<enumCAFEncodeModes>();
        public ModeSettings<enumFLACEncodeModes> FLAC { get; } = new ModeSettings<enumFLACEncodeModes>();
        public ModeSettings<enumIRCAMEncodeModes> IRCAM { get; } = new ModeSettings<enumIRCAMEncodeModes>();
        public ModeSettings<enumNISTEncodeModes> NIST { get; } = new ModeSettings<enumNISTEncodeModes>();
        public ModeSettings<enumPAFEncodeModes> PAF { get; } = new ModeSettings<enumPAFEncodeModes>();
        public ModeSettings<enumPVFEncodeModes> PVF { get; } = new ModeSettings<enumPVFEncodeModes>();
        public ModeSettings<enumRAWEncodeModes> RAW { get; } = new ModeSettings<enumRAWEncodeModes>();
        public ModeSettings<enumSVXEncodeModes> SVX { get; } = new ModeSettings<enumSVXEncodeModes>();
        public ModeSettings<enumVOCEncodeModes> VOC { get; } = new ModeSettings<enumVOCEncodeModes>();
    }

    public class PercEventArgs : EventArgs { public int nPercentage; }
    public class RecordingPercEventArgs : PercEventArgs { }
    public class AudioExtractFromVideoPercEventArgs : PercEventArgs { }
    public class SoundExportPercEventArgs : PercEventArgs { }
    public class WaveAnalysisPercEventArgs : PercEventArgs { }
    public class CdRippingAutomationTotalPercEventArgs : PercEventArgs { }
    public class RecordingStoppedEventArgs : EventArgs { }
    public class CdPlayerEventArgs : EventArgs { public short nCdDriveIndex; }
    public class CdDriveReadErrorEventArgs : CdPlayerEventArgs { }
    public class CdRippingPercEventArgs : CdPlayerEventArgs { public int nCdRippingPercentage; }
    public class CdRippingAutomationStoppedEventArgs : CdPlayerEventArgs { public bool bCompleted; }
    public class CdPlayerStatusChangedEventArgs : CdPlayerEventArgs { public enumCdStatus nStatus; }
    public class CddbInfoEventArgs : CdPlayerEventArgs { public bool bSuccess; }
    public class CdCoverPictureFileAvailableExEventArgs : CdPlayerEventArgs { public CdCovers.enumCdCoverSizes nSize; }
    public class CddbServersListAvailableEventArgs : EventArgs { public int nServersCount; }
}
