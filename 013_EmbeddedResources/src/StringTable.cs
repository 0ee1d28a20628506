/*
 * Loads and decodes a second manifest resource once into a static byte array, then reads
 * length-prefixed UTF-16 strings from it by offset.
 */
using System;
using System.Text;

namespace EmbeddedResources
{
	internal class StringTable
	{
		internal static readonly byte[] embeddedData;

		static StringTable()
		{
			if (StringTable.embeddedData == null)
			{
				string resourceName = "Q29waWFTZWd1cmlkYWQk";
				byte[] bytes = Convert.FromBase64String(resourceName);
				resourceName = System.Text.Encoding.UTF8.GetString(bytes, 0, bytes.Length);
				System.IO.Stream manifestResourceStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName);
				StringTable.embeddedData = ResourceDecoder.DecodeWithFallback(97L, manifestResourceStream);
			}
		}

		public StringTable()
		{
		}

		/// <summary>
		/// The first byte sets the prefix size: top bit clear gives a one-byte 7-bit length (0x05
		/// gives 5); top bits 10 give a two-byte big-endian 14-bit length (0x81 0x02 gives 258);
		/// top bits 11 give a four-byte 30-bit length.
		/// </summary>
		internal static string ReadPrefixedString(int offset)
		{
			int length = 0;
			if ((StringTable.embeddedData[offset] & 128) == 0)
			{
				length = StringTable.embeddedData[offset];
				offset++;
			}
			else
			{
				if ((StringTable.embeddedData[offset] & 64) == 0)
				{
					length = (StringTable.embeddedData[offset] & -129) << 8;
					length |= StringTable.embeddedData[offset + 1];
					offset += 2;
				}
				else
				{
					length = ((StringTable.embeddedData[offset] & -193) << 24);
					length |= StringTable.embeddedData[offset + 1] << 16;
					length |= StringTable.embeddedData[offset + 2] << 8;
					length |= StringTable.embeddedData[offset + 3];
					offset += 4;
				}
			}
			string result;
			if (length < 1)
			{
				result = string.Empty;
			}
			else
			{
				// length counts bytes, not characters, so 6 bytes give 3 UTF-16 characters;
				// interning makes equal results share one instance.
				string s = System.Text.Encoding.Unicode.GetString(StringTable.embeddedData, offset, length);
				result = string.Intern(s);
			}
			return result;
		}
	}
}
