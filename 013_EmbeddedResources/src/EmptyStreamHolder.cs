/*
 * Static MemoryStream field that ResourceDecoder uses as an initial buffer and result value.
 */
using System.IO;

namespace EmbeddedResources
{
	internal sealed class EmptyStreamHolder
	{
		internal static MemoryStream EmptyStream;
	}
}
