/*
 * TraceLogger is a TraceListener that writes each message to a file under a lock supplied by its
 * creator, flushing after every write and dropping messages until SetFileStream gives it a stream.
 * DataEncryption applies AES-128 in ECB mode with a fixed key and no padding to the start of a
 * byte array. For version 10.0 and later only the first 102400 bytes are processed, and the bytes
 * after the last whole 16-byte block of that region, along with everything beyond it, are copied
 * through unchanged. Encrypt and Decrypt mirror each other, so both must be given the same
 * version.
 */
using System;
using System.Linq;
using System.Text;
using System.Diagnostics;
using System.IO;
using System.Security.Cryptography;

namespace iTunesLibraryEditor
{
    class TraceLogger : TraceListener
    {
        private StreamWriter _file;
        private object _lockObject;

        public TraceLogger(object locker)
        {
            _lockObject = locker;
        }

        public void SetFileStream(StreamWriter stream)
        {
            _file = stream;
        }

        public override void Write(string message)
        {
            if (_file == null)
            {
                return;
            }

            // The lock object comes from the constructor, so these writes are serialized with
            // anything else that locks the same object.
            lock (_lockObject)
            {
                _file.Write(message);
                _file.Flush();
            }
        }

        public override void WriteLine(string message)
        {
            if (_file == null)
            {
                return;
            }

            lock (_lockObject)
            {
                _file.WriteLine(message);
                _file.Flush();
            }
        }
    }

    class DataEncryption
    {
        public static byte[] Decrypt(byte[] encrypted, Version version)
        {            
            // Example: a 50-byte input before version 10.0 has 48 bytes decrypted and 2 copied as
            // they are, while a 200000-byte input at 10.0 has 102400 bytes decrypted and the other
            // 97600 copied.
            int encryptedlength = encrypted.Length;
            if (version >= new Version(10, 0))
                encryptedlength = Math.Min(102400, encrypted.Length);            
            int encryptedmod16 = encryptedlength % 16;            

            // Without padding only whole 16-byte blocks can be transformed, which is why the
            // remainder is split off above.
            var provider = new RijndaelManaged
            {
                Mode = CipherMode.ECB,
                Padding = PaddingMode.None
            };
            var decryptor = provider.CreateDecryptor(System.Text.Encoding.ASCII.GetBytes("BHUILuilfghuila3"), new byte[0]);
            var result = decryptor.TransformFinalBlock(encrypted, 0, encryptedlength-encryptedmod16);
            decryptor.Dispose();
            var tailLength = encrypted.Length - encryptedlength;
            // encryptedlength plus tailLength equals the input length, so the output always has
            // the input's size.
            var output = new byte[encryptedlength + tailLength];
            Array.Copy(result, output, result.Length);
            // The partial block left inside the processed region goes through unchanged right
            // after the transformed blocks, and the untouched tail follows it.
            Array.Copy(encrypted, encryptedlength - encryptedmod16, output, result.Length, encryptedmod16);
            Array.Copy(encrypted, encryptedlength, output, result.Length + encryptedmod16, tailLength);
            return output;
        }

        public static byte[] Encrypt(byte[] data, Version version)
        {
            // This uses the same length rules as Decrypt, so the processed region lines up when
            // the data is decrypted again.
            int encryptedlength = data.Length;
            if (version >= new Version(10, 0))
                encryptedlength = Math.Min(102400, data.Length);            
            int encryptedmod16 = encryptedlength % 16;            

            var provider = new RijndaelManaged
            {
                Mode = CipherMode.ECB,
                Padding = PaddingMode.None
            };
            var encryptor = provider.CreateEncryptor(System.Text.Encoding.ASCII.GetBytes("BHUILuilfghuila3"), new byte[0]);
            var result = encryptor.TransformFinalBlock(data, 0, encryptedlength-encryptedmod16);
            encryptor.Dispose();
            var tailLength = data.Length - encryptedlength;
            var output = new byte[encryptedlength + tailLength];
            Array.Copy(result, output, result.Length);
            Array.Copy(data, encryptedlength - encryptedmod16, output, result.Length, encryptedmod16);
            Array.Copy(data, encryptedlength, output, result.Length + encryptedmod16, tailLength);
            return output;
        }
    }
}
