/*
 * Holds a single IContainer in a static field shared by the whole process.
 */
using System.ComponentModel;

namespace EmbeddedResources
{
	internal sealed class ContainerHolder
	{
		internal static IContainer Container;
	}
}
