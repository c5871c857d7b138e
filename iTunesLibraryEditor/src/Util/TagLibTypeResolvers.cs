using System;

namespace iTunesLibraryEditor.Util
{
    /// <summary>
    /// These TagLib delegates are passed to TagLib.File.AddFileTypeResolver to handle .m4b and .aif extdened file types.
    /// </summary>
    class TagLibTypeResolvers
    {
        static bool _initialized;

        /// <summary>
        /// Adds TagLib handling of the following types: .m4b (Mpeg4), .aif (Aiff)
        /// </summary>
        public static void Initialize()
        {
            // Guards against registering the same resolvers more than once when several libraries
            // are opened.
            if (_initialized)
                return;

            // Add handlers for .m4b and .aif file types.
            TagLib.File.AddFileTypeResolver(new TagLib.File.FileTypeResolver(M4bResolver));
            TagLib.File.AddFileTypeResolver(new TagLib.File.FileTypeResolver(AifResolver));

            _initialized = true;
        }

        public static TagLib.File M4bResolver(TagLib.File.IFileAbstraction abstraction, string mimetype, TagLib.ReadStyle style)
        {
            // The extension check is case-sensitive, so a name ending in ".M4B" is not matched
            // here.
            if (abstraction.Name.EndsWith(".m4b"))
            {
                return new TagLib.Mpeg4.File(abstraction, style);
            }
            // Returning null lets TagLib fall through to its other resolvers and built-in types.
            return null;
        }

        public static TagLib.File AifResolver(TagLib.File.IFileAbstraction abstraction, string mimetype, TagLib.ReadStyle style)
        {
            // Only ".aif" is matched, case-sensitively; ".aiff" and ".AIF" are left to TagLib's
            // own handling.
            if (abstraction.Name.EndsWith(".aif"))
            {
                return new TagLib.Aiff.File(abstraction, style);
            }
            return null;
        }
    }
}
