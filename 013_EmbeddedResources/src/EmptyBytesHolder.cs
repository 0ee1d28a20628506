/*
 * Static byte-array field that ResourceDecoder returns as its empty public key token result.
 */
namespace EmbeddedResources
{
	internal sealed class EmptyBytesHolder
	{
		internal static byte[] EmptyBytes;
	}
}
