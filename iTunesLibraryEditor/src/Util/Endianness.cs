namespace iTunesLibraryEditor.Util
{
    /// <summary>
    /// Describes encoding options
    /// </summary>
    internal enum Endianness
    {
        /// <summary>
        /// Little-endian: the least significant bytes come first
        /// </summary>
        LittleEndian,
        /// <summary>
        /// Big-endian: the most significant bytes come first
        /// </summary>
        BigEndian
    }
}
