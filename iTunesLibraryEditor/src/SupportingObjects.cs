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
        public static byte[] Decrypt(byte[] encrypted, Version Vernum)
        {            
            int encryptedlength = encrypted.Length;
            if (Vernum >= new Version(10, 0))
                encryptedlength = Math.Min(102400, encrypted.Length);            
            int encryptedmod16 = encryptedlength % 16;            

            var provider = new RijndaelManaged
            {
                Mode = CipherMode.ECB,
                Padding = PaddingMode.None
            };
            var decryptor = provider.CreateDecryptor(System.Text.Encoding.ASCII.GetBytes("BHUILuilfghuila3"), new byte[0]);
            var result = decryptor.TransformFinalBlock(encrypted, 0, encryptedlength-encryptedmod16);
            decryptor.Dispose();
            var enclen = encrypted.Length - encryptedlength;
            var result2 = new byte[encryptedlength + enclen];
            Array.Copy(result, result2, result.Length);
            Array.Copy(encrypted, encryptedlength - encryptedmod16, result2, result.Length, encryptedmod16);
            Array.Copy(encrypted, encryptedlength, result2, result.Length + encryptedmod16, enclen);
            return result2;
        }

        public static byte[] Encrypt(byte[] encrypted, Version Vernum)
        {
            int encryptedlength = encrypted.Length;
            if (Vernum >= new Version(10, 0))
                encryptedlength = Math.Min(102400, encrypted.Length);            
            int encryptedmod16 = encryptedlength % 16;            

            var provider = new RijndaelManaged
            {
                Mode = CipherMode.ECB,
                Padding = PaddingMode.None
            };
            var encryptor = provider.CreateEncryptor(System.Text.Encoding.ASCII.GetBytes("BHUILuilfghuila3"), new byte[0]);
            var result = encryptor.TransformFinalBlock(encrypted, 0, encryptedlength-encryptedmod16);
            encryptor.Dispose();
            var enclen = encrypted.Length - encryptedlength;
            var result2 = new byte[encryptedlength + enclen];
            Array.Copy(result, result2, result.Length);
            Array.Copy(encrypted, encryptedlength - encryptedmod16, result2, result.Length, encryptedmod16);
            Array.Copy(encrypted, encryptedlength, result2, result.Length + encryptedmod16, enclen);
            return result2;
        }
    }
}
