/*
 * Creates a new object array of the requested length, with every element null.
 */
namespace EmbeddedResources
{
	internal sealed class ObjectArrayFactory
	{
		internal static object[] NewObjectArray(int length)
		{
			return new object[length];
		}
	}
}
