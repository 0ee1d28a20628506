/*
 * Returns the runtime type handle of ResourceAssemblyMarker each time it is called.
 */
using System;

namespace EmbeddedResources
{
	internal sealed class TypeHandleProvider
	{
		internal static RuntimeTypeHandle GetTypeHandle()
		{
			return typeof(ResourceAssemblyMarker).TypeHandle;
		}
	}
}
