/*
 * Loads one manifest resource of the executing assembly once and decodes it through
 * ResourceDecoder into a static byte array. The class then reads numbers and length-prefixed byte
 * runs from that array at given offsets. The static constructor runs before any reader method, so
 * every offset counts from the start of the decoded bytes, not the raw resource.
 */
using System;

namespace EmbeddedResources
{
	internal class ResourceDataReader
	{
		internal static readonly byte[] embeddedData;

		internal readonly int instanceKey;

		static ResourceDataReader()
		{
			if (ResourceDataReader.embeddedData == null)
			{
				// The resource name is stored Base64-encoded and is turned back into text as UTF-8
				// before the lookup.
				string resourceName = "Q29waWFTZWd1cmlkYWQl";
				byte[] bytes = Convert.FromBase64String(resourceName);
				resourceName = System.Text.Encoding.UTF8.GetString(bytes, 0, bytes.Length);
				System.IO.Stream manifestResourceStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName);
				ResourceDataReader.embeddedData = ResourceDecoder.DecodeWithFallback(97L, manifestResourceStream);
			}
		}

		public ResourceDataReader()
		{
		}

		/// <summary>
		/// Values are read in the machine's byte order, and offset plus the value's size must lie
		/// within embeddedData.
		/// </summary>
		internal static int ReadInt32(int offset)
		{
			return BitConverter.ToInt32(ResourceDataReader.embeddedData, offset);
		}

		internal static long ReadInt64(int offset)
		{
			return BitConverter.ToInt64(ResourceDataReader.embeddedData, offset);
		}

		internal static float ReadSingle(int offset)
		{
			return BitConverter.ToSingle(ResourceDataReader.embeddedData, offset);
		}

		internal static double ReadDouble(int offset)
		{
			return BitConverter.ToDouble(ResourceDataReader.embeddedData, offset);
		}

		/// <summary>
		/// The length prefix uses the same 1-, 2- or 4-byte scheme as
		/// StringTable.ReadPrefixedString, so bytes 0x81 0x02 give length 258 and copying starts
		/// two bytes later. destination must hold at least length bytes, and a length of 0 copies
		/// nothing.
		/// </summary>
		internal static void CopyPrefixedBytes(Array destination, int offset)
		{
			int length = 0;
			if ((ResourceDataReader.embeddedData[offset] & 128) == 0)
			{
				length = ResourceDataReader.embeddedData[offset];
				offset++;
			}
			else
			{
				if ((ResourceDataReader.embeddedData[offset] & 64) == 0)
				{
					length = (ResourceDataReader.embeddedData[offset] & -129) << 8;
					length |= ResourceDataReader.embeddedData[offset + 1];
					offset += 2;
				}
				else
				{
					length = ((ResourceDataReader.embeddedData[offset] & -193) << 24);
					length |= ResourceDataReader.embeddedData[offset + 1] << 16;
					length |= ResourceDataReader.embeddedData[offset + 2] << 8;
					length |= ResourceDataReader.embeddedData[offset + 3];
					offset += 4;
				}
			}
			if (length >= 1)
			{
				Buffer.BlockCopy(ResourceDataReader.embeddedData, offset, destination, 0, length);
			}
		}
	}
}
