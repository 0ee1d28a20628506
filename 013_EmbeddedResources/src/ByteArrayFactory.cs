/*
 * Creates zero-filled byte arrays of a requested length for the decoding code.
 */
namespace EmbeddedResources
{
	internal sealed class ByteArrayFactory
	{
		internal static byte[] NewByteArray(int length)
		{
			return new byte[length];
		}
	}
}
