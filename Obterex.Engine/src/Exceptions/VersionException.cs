/*
 * Exception for a file with an incompatible version; both version strings go into a fixed Italian
 * message.
 */
using System;

namespace Obterex.Engine.Exceptions;

public class VersionException : Exception
{
	public VersionException(string fileVersion, string currentVersion)
		: base($"Il file è stato creato con una versione ({fileVersion}) non compatibile con quella installata ({currentVersion}).")
	{
	}
}
