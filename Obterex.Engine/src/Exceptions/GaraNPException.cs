/*
 * Exception for a race that is not present, with its message passed through
 * MyEngine.Instance.LM.T.
 */
using System;

namespace Obterex.Engine.Exceptions;

public class GaraNPException : Exception
{
	public GaraNPException()
		: base(MyEngine.Instance.LM.T("Gara non presente"))
	{
	}
}
