/*
 * Returns the runtime type handle of the frm_copiaSeguridad form type on each call.
 */
using System;
using CopiaSeguridad;

namespace EmbeddedResources
{
	internal sealed class FormTypeHandleProvider
	{
		internal static RuntimeTypeHandle GetFormTypeHandle()
		{
			return typeof(frm_copiaSeguridad).TypeHandle;
		}
	}
}
