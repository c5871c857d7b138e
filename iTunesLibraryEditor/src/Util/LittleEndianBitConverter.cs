namespace iTunesLibraryEditor.Util
{
    internal sealed class LittleEndianBitConverter : EndianBitConverter
    {
        /// <summary>
        /// Indicates the byte order ("endianess") in which data is converted using this class.
        /// </summary>
        /// <returns>
        /// true if the byte order is little endian; false otherwise.
        /// </returns>
        public sealed override bool IsLittleEndian()
        {
            return true;
        }

        /// <summary>
        /// Indicates the byte order ("endianess") in which data is converted using this class.
        /// </summary>  
        /// <value>
        /// true if the byte order is little endian; false otherwise.
        /// </value>
        public sealed override Endianness Endianness
        {
            get { return Endianness.LittleEndian; }
        }

        /// <summary>
        /// Copies the specified number of bytes from value to buffer, starting at index.
        /// </summary>
        /// <param name="value">The value to copy.</param>
        /// <param name="bytes">The number of bytes to copy.</param>
        /// <param name="buffer">The buffer to write to.</param>
        /// <param name="index">The point in buffer at which to begin writing.</param>
        /// <remarks>
        /// No attempt is made to handle endianness; the least significant bytes are
        /// always copied first. 
        /// </remarks>
        protected override void CopyBytesImpl(long value, int bytes, byte[] buffer,
                               int index)
        {
            for (int i=0; i < bytes; i++)
            {
                // Writes the least significant byte first; for value 0x1234 and bytes 2 the buffer
                // gets 0x34 then 0x12. Bytes beyond the count are dropped.
                buffer[i+index] = unchecked((byte) (value & 0xff));
                value >>= 8;
            }
        }

        protected override long FromBytes(byte[] buffer, int startIndex, int bytesToConvert)
        {
            long ret = 0;

            for (int i = 0; i < bytesToConvert; i++)
            {
                // Walks from the last byte back to the first, so bytes 0x34, 0x12 give 0x1234. No
                // sign extension is done, so a 4-byte 0xFFFFFFFF yields a positive long.
                ret = unchecked((ret << 8) | buffer[startIndex + bytesToConvert - 1 - i]);
            }

            return ret;
        }
    }
}
