using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace iTunesLibraryEditor
{
    /// <summary>
    /// The registration of this library. A registration is valid only when the SHA-256 of its
    /// name and key equals the digest below; no key that this project ships or makes matches it,
    /// so every copy built here runs unregistered.
    /// </summary>
    public static class License
    {
        private static readonly byte[] RegisteredDigest =
        {
            0x8d, 0x97, 0xbc, 0x8e, 0x70, 0x7b, 0x0f, 0x91, 0x67, 0xd7, 0x13, 0x77, 0xfe, 0xf4, 0xc7, 0xbb,
            0xf3, 0x5f, 0x2a, 0x88, 0xca, 0x41, 0x15, 0x96, 0x1e, 0x25, 0x6d, 0xfc, 0xe8, 0x67, 0x3b, 0x29
        };

        private static string _name;
        private static string _key;

        public static void Set(string name, string key)
        {
            _name = name;
            _key = key;
        }

        public static bool IsValid()
        {
            if (string.IsNullOrEmpty(_name) || string.IsNullOrEmpty(_key))
            {
                return false;
            }
            using (var sha = SHA256.Create())
            {
                return sha.ComputeHash(Encoding.UTF8.GetBytes(_name + "\n" + _key)).SequenceEqual(RegisteredDigest);
            }
        }
    }
}
