using System;
using System.IO;
using System.IO.Compression;
using System.Reflection;
using System.Security.Cryptography;
using System.Threading;

namespace EmbeddedResources
{
    /// <summary>
    /// Turns a resource stream into a byte array, decrypting and inflating as its header asks. The
    /// buffers are shared, so only one decode should run at a time.
    /// </summary>
    internal class ResourceDecoder
    {
        private static readonly object syncRoot;

        private static readonly int decryptCapacity;

        private static readonly int inflateCapacity;

        private static readonly MemoryStream decryptBuffer;

        private static readonly MemoryStream inflateBuffer;

        private static readonly byte keyByte;

        static ResourceDecoder()
        {
            ResourceDecoder.decryptBuffer = EmptyStreamHolder.EmptyStream;
            ResourceDecoder.inflateBuffer = EmptyStreamHolder.EmptyStream;
            ResourceDecoder.decryptCapacity = int.MaxValue;
            ResourceDecoder.inflateCapacity = int.MinValue;
            ResourceDecoder.decryptBuffer = new MemoryStream(0);
            ResourceDecoder.inflateBuffer = new MemoryStream(0);
            ResourceDecoder.syncRoot = new object();
        }

        public ResourceDecoder()
        {
        }

        /// <summary>
        /// Returns the text before the first comma of the full name, or the whole name if there is
        /// none.
        /// </summary>
        private static string GetSimpleName(Assembly assembly)
        {
            string fullName = assembly.FullName;
            int num = fullName.IndexOf(',');
            bool flag = num >= 0;
            if (flag)
            {
                fullName = fullName.Substring(0, num);
            }
            return fullName;
        }

        /// <summary>
        /// Returns empty bytes when there is no token or the token reads "null", and returns null
        /// when parsing fails. The bytes are reversed after GetBytes so they come out in written
        /// order on little-endian machines, e.g. "b77a..." gives 0xB7 first.
        /// </summary>
        private static byte[] GetPublicKeyToken(Assembly assembly)
        {
            try
            {
                string fullName = assembly.FullName;
                int num = fullName.IndexOf("PublicKeyToken=");
                bool flag = num < 0;
                if (flag)
                {
                    num = fullName.IndexOf("publickeytoken=");
                }
                bool flag2 = num < 0;
                byte[] result;
                if (flag2)
                {
                    result = EmptyBytesHolder.EmptyBytes;
                }
                else
                {
                    // 15 is the length of "PublicKeyToken="; the 16 hex digits that follow hold
                    // eight bytes.
                    num += 15;
                    bool flag3 = fullName[num] == 'n' || fullName[num] == 'N';
                    if (flag3)
                    {
                        result = EmptyBytesHolder.EmptyBytes;
                    }
                    else
                    {
                        string text = fullName.Substring(num, 16);
                        long value = long.Parse(text, System.Globalization.NumberStyles.HexNumber);
                        byte[] array = BitConverter.GetBytes(value);
                        Array.Reverse(array);
                        result = array;
                    }
                }
                return result;
            }
            catch
            {
            }
            return null;
        }

        /// <summary>
        /// The lock guards the shared decrypt and inflate buffers that every decode reuses.
        /// </summary>
        internal static byte[] DecodeSynchronized(Stream stream)
        {
            object obj;
            Monitor.Enter(obj = ResourceDecoder.syncRoot);
            byte[] result;
            try
            {
                result = ResourceDecoder.DecodeStream(97L, stream);
            }
            finally
            {
                Monitor.Exit(obj);
            }
            return result;
        }

        /// <summary>
        /// If the host forbids the lock, decoding runs again without it. The key argument goes
        /// unused; both paths pass 97.
        /// </summary>
        internal static byte[] DecodeWithFallback(long key, Stream stream)
        {
            try
            {
                byte[] result = ResourceDecoder.DecodeSynchronized(stream);
                return result;
            }
            catch (System.Security.HostProtectionException)
            {
            }
            return ResourceDecoder.DecodeStream(97L, stream);
        }

        /// <summary>
        /// Header layout: three skipped bytes, then one flag byte stored inverted. After inversion,
        /// bit 2 means DES-encrypted and bit 8 means deflated. With neither bit set, the remaining
        /// bytes are returned as read.
        /// </summary>
        internal static byte[] DecodeStream(long key, Stream source)
        {
            Stream stream = source;
            MemoryStream memoryStream = EmptyStreamHolder.EmptyStream;
            for (int i = 1; i < 4; i++)
            {
                int num = source.ReadByte();
            }
            ushort num2 = (ushort)source.ReadByte();
            num2 = (ushort)~num2;
            bool flag = (num2 & 2) != 0;
            if (flag)
            {
                // Encrypted layout: an 8-byte IV, then an 8-byte key. An all-zero key means the
                // assembly's public key token is used instead.
                DESCryptoServiceProvider descryptoServiceProvider = new DESCryptoServiceProvider();
                byte[] array = ByteArrayFactory.NewByteArray(8);
                int num = source.Read(array, 0, 8);
                descryptoServiceProvider.IV = array;
                byte[] array2 = ByteArrayFactory.NewByteArray(8);
                int num3 = source.Read(array2, 0, 8);
                bool flag2 = true;
                foreach (byte b in array2)
                {
                    bool flag3 = b != 0;
                    if (flag3)
                    {
                        flag2 = false;
                        break;
                    }
                }
                bool flag4 = flag2;
                if (flag4)
                {
                    array2 = ResourceDecoder.GetPublicKeyToken(Assembly.GetExecutingAssembly());
                }
                descryptoServiceProvider.Key = array2;
                bool flag5 = ResourceDecoder.decryptBuffer == null;
                if (flag5)
                {
                    bool flag6 = ResourceDecoder.decryptCapacity == int.MaxValue;
                    if (flag6)
                    {
                        ResourceDecoder.decryptBuffer.Capacity = (int)source.Length;
                    }
                    else
                    {
                        ResourceDecoder.decryptBuffer.Capacity = ResourceDecoder.decryptCapacity;
                    }
                }
                // Each call starts writing at position 0 of the shared buffer.
                ResourceDecoder.decryptBuffer.Position = 0L;
                ICryptoTransform cryptoTransform = descryptoServiceProvider.CreateDecryptor();
                int inputBlockSize = cryptoTransform.InputBlockSize;
                int num4 = cryptoTransform.OutputBlockSize;
                byte[] array3 = ByteArrayFactory.NewByteArray(cryptoTransform.OutputBlockSize);
                byte[] array4 = ByteArrayFactory.NewByteArray(cryptoTransform.InputBlockSize);
                int num5 = (int)source.Position;
                // The strict less-than keeps at least one block back for TransformFinalBlock,
                // which removes the padding.
                while (num5 + inputBlockSize < source.Length)
                {
                    int num6 = source.Read(array4, 0, inputBlockSize);
                    int num7 = cryptoTransform.TransformBlock(array4, 0, inputBlockSize, array3, 0);
                    ResourceDecoder.decryptBuffer.Write(array3, 0, num7);
                    num5 += inputBlockSize;
                }
                int num8 = source.Read(array4, 0, (int)(source.Length - (long)num5));
                byte[] array5 = cryptoTransform.TransformFinalBlock(array4, 0, (int)(source.Length - (long)num5));
                ResourceDecoder.decryptBuffer.Write(array5, 0, array5.Length);
                // When both flags are set, inflation reads the decrypted bytes, so decryption must
                // run first.
                stream = ResourceDecoder.decryptBuffer;
                stream.Position = 0L;
                memoryStream = ResourceDecoder.decryptBuffer;
            }
            bool flag7 = (num2 & 8) != 0;
            if (flag7)
            {
                bool flag8 = ResourceDecoder.inflateBuffer == null;
                if (flag8)
                {
                    bool flag9 = ResourceDecoder.inflateCapacity == int.MinValue;
                    if (flag9)
                    {
                        ResourceDecoder.inflateBuffer.Capacity = (int)stream.Length * 2;
                    }
                    else
                    {
                        ResourceDecoder.inflateBuffer.Capacity = ResourceDecoder.inflateCapacity;
                    }
                }
                ResourceDecoder.inflateBuffer.Position = 0L;
                // Reads in 1000-byte chunks; the loop stops at the first short read.
                DeflateStream deflateStream = new DeflateStream(stream, CompressionMode.Decompress);
                int num9 = 1000;
                byte[] array6 = ByteArrayFactory.NewByteArray(num9);
                int num10;
                do
                {
                    num10 = deflateStream.Read(array6, 0, num9);
                    bool flag10 = num10 > 0;
                    if (flag10)
                    {
                        ResourceDecoder.inflateBuffer.Write(array6, 0, num10);
                    }
                } while (num10 >= num9);
                memoryStream = ResourceDecoder.inflateBuffer;
            }
            // Holds the buffer of the last stage that ran. If no stage ran, it holds the shared
            // EmptyStream value, and when that is null the raw remaining bytes are copied.
            bool flag11 = memoryStream != null;
            byte[] result;
            if (flag11)
            {
                result = memoryStream.ToArray();
            }
            else
            {
                // The checked cast throws OverflowException if the remaining length exceeds int
                // range.
                byte[] array7 = ByteArrayFactory.NewByteArray(checked((int)(unchecked(source.Length - source.Position))));
                source.Read(array7, 0, array7.Length);
                result = array7;
            }
            return result;
        }
    }
}
