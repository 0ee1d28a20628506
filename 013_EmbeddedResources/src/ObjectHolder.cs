/*
 * Holds one object reference in a static field shared across the program.
 */
namespace EmbeddedResources
{
	internal sealed class ObjectHolder
	{
		internal static object Value;
	}
}
