/*
 * Exception for a cancellation by the user, with its message passed through
 * MyEngine.Instance.LM.T.
 */
using System;

namespace Obterex.Engine.Exceptions;

public class AbortByUserException : Exception
{
	public AbortByUserException()
		: base(MyEngine.Instance.LM.T("Annullato da utente"))
	{
	}
}
