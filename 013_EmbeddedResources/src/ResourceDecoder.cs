/*
 * Turns a resource stream into a byte array by skipping a short header, reading one flag byte, and
 * then optionally DES-decrypting and optionally inflating the rest. Decoded data builds up in two
 * static MemoryStreams that are reused on each call, so DecodeSynchronized holds a lock around
 * DecodeStream. DecodeWithFallback is the entry point that ResourceDataReader and StringTable
 * call, and it decodes again without the lock if taking the lock raises HostProtectionException.
 * The DES key comes from the stream, unless those eight bytes are all zero, in which case the
 * executing assembly's public key token is parsed out of its full name.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Reflection;
using System.Security.Cryptography;
using System.Threading;

namespace EmbeddedResources
{
    internal class ResourceDecoder
    {
        /// <summary>
        /// Shared lock object that makes locked decodes run one at a time over the static buffers.
        /// </summary>
        private static readonly object syncRoot;

        /// <summary>
        /// When this is int.MaxValue, DecodeStream sizes decryptBuffer from the source length
        /// instead; inflateCapacity uses int.MinValue the same way, with twice the input length.
        /// </summary>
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

        private static string GetSimpleName(Assembly assembly)
        {
            string fullName = assembly.FullName;
            int comma = fullName.IndexOf(',');
            if (comma >= 0)
            {
                fullName = fullName.Substring(0, comma);
            }
            return fullName;
        }

        private static byte[] GetPublicKeyToken(Assembly assembly)
        {
            try
            {
                string fullName = assembly.FullName;
                int index = fullName.IndexOf("PublicKeyToken=");
                if (index < 0)
                {
                    index = fullName.IndexOf("publickeytoken=");
                }
                byte[] result;
                if (index < 0)
                {
                    result = EmptyBytesHolder.EmptyBytes;
                }
                else
                {
                    // 15 is the length of "PublicKeyToken=", so index now points at the token's
                    // first character, and an 'n' there marks a null token.
                    index += 15;
                    if (fullName[index] == 'n' || fullName[index] == 'N')
                    {
                        result = EmptyBytesHolder.EmptyBytes;
                    }
                    else
                    {
                        // Sixteen hex digits are parsed into a long, and on a little-endian
                        // machine reversing the GetBytes output restores text order, so
                        // 0123456789abcdef gives bytes 01 23 45 67 89 AB CD EF.
                        string hexDigits = fullName.Substring(index, 16);
                        long value = long.Parse(hexDigits, System.Globalization.NumberStyles.HexNumber);
                        byte[] token = BitConverter.GetBytes(value);
                        Array.Reverse(token);
                        result = token;
                    }
                }
                return result;
            }
            catch
            {
            }
            // Reached only when parsing throws, for example when fewer than 16 characters follow
            // the marker or they are not hex digits.
            return null;
        }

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

        internal static byte[] DecodeWithFallback(long key, Stream stream)
        {
            try
            {
                return ResourceDecoder.DecodeSynchronized(stream);
            }
            catch (System.Security.HostProtectionException)
            {
            }
            return ResourceDecoder.DecodeStream(97L, stream);
        }

        internal static byte[] DecodeStream(long key, Stream source)
        {
            Stream stream = source;
            MemoryStream memoryStream = EmptyStreamHolder.EmptyStream;
            // Three header bytes are skipped unread, and the fourth byte is the flag byte, which
            // is used bitwise-inverted.
            for (int i = 1; i < 4; i++)
            {
                source.ReadByte();
            }
            ushort flags = (ushort)source.ReadByte();
            // For example, flag byte 0xF5 inverts to 0xFF0A, which sets both bit 2 (decrypt) and
            // bit 8 (inflate); at end of stream ReadByte gives -1, which inverts to 0 and selects
            // neither step.
            flags = (ushort)~flags;
            if ((flags & 2) != 0)
            {
                DESCryptoServiceProvider descryptoServiceProvider = new DESCryptoServiceProvider();
                byte[] iv = ByteArrayFactory.NewByteArray(8);
                // After the header come an 8-byte IV and an 8-byte key, so the ciphertext begins
                // at stream position 20.
                source.Read(iv, 0, 8);
                descryptoServiceProvider.IV = iv;
                byte[] desKey = ByteArrayFactory.NewByteArray(8);
                source.Read(desKey, 0, 8);
                bool keyIsZero = true;
                foreach (byte b in desKey)
                {
                    if (b != 0)
                    {
                        keyIsZero = false;
                        break;
                    }
                }
                if (keyIsZero)
                {
                    desKey = ResourceDecoder.GetPublicKeyToken(Assembly.GetExecutingAssembly());
                }
                descryptoServiceProvider.Key = desKey;
                if (ResourceDecoder.decryptBuffer == null)
                {
                    if (ResourceDecoder.decryptCapacity == int.MaxValue)
                    {
                        ResourceDecoder.decryptBuffer.Capacity = (int)source.Length;
                    }
                    else
                    {
                        ResourceDecoder.decryptBuffer.Capacity = ResourceDecoder.decryptCapacity;
                    }
                }
                // Each call writes from position 0 of the shared buffer.
                ResourceDecoder.decryptBuffer.Position = 0L;
                ICryptoTransform cryptoTransform = descryptoServiceProvider.CreateDecryptor();
                int inputBlockSize = cryptoTransform.InputBlockSize;
                byte[] outputBlock = ByteArrayFactory.NewByteArray(cryptoTransform.OutputBlockSize);
                byte[] inputBlock = ByteArrayFactory.NewByteArray(cryptoTransform.InputBlockSize);
                int position = (int)source.Position;
                // Only full blocks that have at least one more byte after them go through
                // TransformBlock, which leaves the last block for TransformFinalBlock to unpad.
                // For a 44-byte stream with ciphertext at 20, the blocks at 20 and 28 are
                // transformed; 36+8 is not below 44, so bytes 36 to 43 form the final block.
                while (position + inputBlockSize < source.Length)
                {
                    source.Read(inputBlock, 0, inputBlockSize);
                    int written = cryptoTransform.TransformBlock(inputBlock, 0, inputBlockSize, outputBlock, 0);
                    ResourceDecoder.decryptBuffer.Write(outputBlock, 0, written);
                    position += inputBlockSize;
                }
                source.Read(inputBlock, 0, (int)(source.Length - position));
                byte[] finalBlock = cryptoTransform.TransformFinalBlock(inputBlock, 0, (int)(source.Length - position));
                ResourceDecoder.decryptBuffer.Write(finalBlock, 0, finalBlock.Length);
                // The decrypted bytes become the inflate input, or the result when inflating is
                // off.
                stream = ResourceDecoder.decryptBuffer;
                stream.Position = 0L;
                memoryStream = ResourceDecoder.decryptBuffer;
            }
            if ((flags & 8) != 0)
            {
                if (ResourceDecoder.inflateBuffer == null)
                {
                    if (ResourceDecoder.inflateCapacity == int.MinValue)
                    {
                        ResourceDecoder.inflateBuffer.Capacity = (int)stream.Length * 2;
                    }
                    else
                    {
                        ResourceDecoder.inflateBuffer.Capacity = ResourceDecoder.inflateCapacity;
                    }
                }
                ResourceDecoder.inflateBuffer.Position = 0L;
                // The inflater reads the decrypted buffer when decryption ran, and otherwise reads
                // source directly from just after the flag byte.
                DeflateStream deflateStream = new DeflateStream(stream, CompressionMode.Decompress);
                int chunkSize = 1000;
                byte[] chunk = ByteArrayFactory.NewByteArray(chunkSize);
                int read;
                // Reading stops at the first chunk shorter than 1000 bytes, which is taken as the
                // end of the decompressed data.
                do
                {
                    read = deflateStream.Read(chunk, 0, chunkSize);
                    if (read > 0)
                    {
                        ResourceDecoder.inflateBuffer.Write(chunk, 0, read);
                    }
                } while (read >= chunkSize);
                memoryStream = ResourceDecoder.inflateBuffer;
            }
            byte[] result;
            // When neither step ran, memoryStream still holds EmptyStreamHolder.EmptyStream, and
            // the remaining source bytes are returned unchanged only if that is null.
            if (memoryStream != null)
            {
                result = memoryStream.ToArray();
            }
            else
            {
                byte[] rest = ByteArrayFactory.NewByteArray(checked((int)(unchecked(source.Length - source.Position))));
                source.Read(rest, 0, rest.Length);
                result = rest;
            }
            return result;
        }
    }
}
