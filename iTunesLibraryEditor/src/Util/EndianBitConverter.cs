namespace iTunesLibraryEditor.Util
{
    /// <summary>
    /// Converts numbers to and from bytes in the byte order its subclass names.
    /// </summary>
    internal abstract class EndianBitConverter
    {
        public abstract bool IsLittleEndian();

        public abstract Endianness Endianness { get; }

        protected abstract void CopyBytesImpl(long value, int bytes, byte[] buffer, int index);

        protected abstract long FromBytes(byte[] buffer, int startIndex, int bytesToConvert);

        public ushort ToUInt16(byte[] value, int startIndex)
        {
            return unchecked((ushort)FromBytes(value, startIndex, 2));
        }

        public int ToInt32(byte[] value, int startIndex)
        {
            return unchecked((int)FromBytes(value, startIndex, 4));
        }

        public ulong ToUInt64(byte[] value, int startIndex)
        {
            return unchecked((ulong)FromBytes(value, startIndex, 8));
        }

        /// <summary>
        /// Writes the low "bytes" bytes of value into buffer at index, in this converter's order.
        /// </summary>
        public void CopyBytes(long value, int bytes, byte[] buffer, int index)
        {
            CopyBytesImpl(value, bytes, buffer, index);
        }

        public byte[] GetBytes(long value, int bytes)
        {
            var buffer = new byte[bytes];
            CopyBytesImpl(value, bytes, buffer, 0);
            return buffer;
        }
    }
}
