/*
 * Exception for a race that is not open, whose Italian message is not passed through LM.T.
 */
using System;

namespace Obterex.Engine.Exceptions;

public class GaraNOException : Exception
{
	public GaraNOException()
		: base("Gara non aperta.")
	{
	}
}
