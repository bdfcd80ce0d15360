/*
 * Exposes Business.Evidence records to COM three ways: enumeration, a GetArray array, and a Count.
 */
using System.Collections;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
	public interface IEvidenceSez  
	{
		[ComVisible(true)]
		System.Collections.IEnumerator GetEnumerator(); 

		[ComVisible(true)]
		Business.Evidence[] GetArray {get;}

		[ComVisible(true)]
		int Count {get;}
	}
}
