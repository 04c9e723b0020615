/*
 * Exception for reaching the athlete limit. The message includes MyEngine.Instance.MaxAtleti, read
 * when the exception is built.
 */
using System;

namespace Obterex.Engine.Exceptions;

public class MaxAtletiException : Exception
{
	public MaxAtletiException()
		: base(MyEngine.Instance.LM.T("Impossibile inserire ulteriori concorrenti. Raggiunto limite massimo di {0}.", MyEngine.Instance.MaxAtleti))
	{
	}
}
