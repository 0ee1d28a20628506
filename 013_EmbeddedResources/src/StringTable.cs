using System;
using System.Text;

namespace EmbeddedResources
{
	/// <summary>
	/// Uses the same length prefix as ResourceDataReader, but its block holds UTF-16 little-endian
	/// text.
	/// </summary>
	internal class StringTable
	{
		internal static readonly byte[] embeddedData;

		static StringTable()
		{
			bool flag = StringTable.embeddedData == null;
			if (flag)
			{
				string a = "Q29waWFTZWd1cmlkYWQk";
				byte[] bytes = Convert.FromBase64String(a);
				a = System.Text.Encoding.UTF8.GetString(bytes, 0, bytes.Length);
				System.IO.Stream manifestResourceStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(a);
				StringTable.embeddedData = ResourceDecoder.DecodeWithFallback(97L, manifestResourceStream);
			}
		}

		public StringTable()
		{
		}

		/// <summary>
		/// The prefix counts bytes, not characters, so a length of 6 gives three characters.
		/// </summary>
		internal static string ReadPrefixedString(int offset)
		{
			int num = 0;
			bool flag = (StringTable.embeddedData[offset] & 128) == 0;
			if (flag)
			{
				num = (int)StringTable.embeddedData[offset];
				offset++;
			}
			else
			{
				bool flag2 = (StringTable.embeddedData[offset] & 64) == 0;
				if (flag2)
				{
					num = ((int)StringTable.embeddedData[offset] & -129) << 8;
					num |= (int)StringTable.embeddedData[offset + 1];
					offset += 2;
				}
				else
				{
					num = (((int)StringTable.embeddedData[offset] & -193) << 24);
					num |= (int)StringTable.embeddedData[offset + 1] << 16;
					num |= (int)StringTable.embeddedData[offset + 2] << 8;
					num |= (int)StringTable.embeddedData[offset + 3];
					offset += 4;
				}
			}
			bool flag3 = num < 1;
			string result;
			if (flag3)
			{
				// A zero length returns the empty string without touching the bytes that follow.
				result = string.Empty;
			}
			else
			{
				string s = System.Text.Encoding.Unicode.GetString(StringTable.embeddedData, offset, num);
				// Interning makes repeated reads of one offset return the same string instance.
				result = string.Intern(s);
			}
			return result;
		}
	}
}
