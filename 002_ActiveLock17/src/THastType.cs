/*
 * Hash choices sent to the component as integers, so 0 and 2 must stay unchanged.
 */
using System;
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	[Guid("EAF79693-DEEA-4C0E-8801-B8772BB63061")]
	public enum THastType
	{
		htSHA = 0,
		htMD5 = 2
	}
}
