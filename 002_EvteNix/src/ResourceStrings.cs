/*
 * Turns stored character strings into usable text by XOR-ing each character with a mask. The mask
 * is built from a 16-byte key, read on first use from an embedded resource whose name BuildKey
 * produces.
 */
using System.IO;
using System.Reflection;

internal sealed class ResourceStrings
{
    public static string Lookup(string text, int seed) => ResourceDecoder.Instance.Decode(text, seed);

    public static string BuildKey()
    {
        char[] chars = "ýÌÎÖ".ToCharArray();
        for (int i = chars.Length - 1; i >= 0; i--)
            chars[i] = (char)(chars[i] ^ 154);
        return new string(chars);
    }

    private sealed class ResourceDecoder
    {
        private static readonly KeyProvider keyProvider;
        public static readonly ResourceDecoder Instance;
        private byte[] key;

        static ResourceDecoder()
        {
            keyProvider = new KeyProvider(BuildKey);
            Instance = new ResourceDecoder();
        }

        private ResourceDecoder()
        {
            // The resource name comes from BuildKey through the delegate; if the resource is
            // absent, key stays unassigned.
            Stream stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(keyProvider());
            if (stream != null)
            {
                key = new byte[16];
                stream.Read(key, 0, key.Length);
            }
        }

        public string Decode(string text, int seed)
        {
            char[] chars = text.ToCharArray();
            for (int i = chars.Length - 1; i >= 0; i--)
                chars[i] = (char)(chars[i] ^ (key[seed & 15] | seed));
            return new string(chars);
        }
    }

    private delegate string KeyProvider();
}
