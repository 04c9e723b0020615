// Plain stand-in for COM registration of a DLL (LoadLibrary + DllRegisterServer), a Windows host
// service this platform lacks: both calls report that they can't be done.
using System;

namespace Obterex.Update
{
	public class DllRegServer
	{
		private readonly string file;

		public DllRegServer(string file)
		{
			this.file = file;
		}

		public void Register()
		{
			throw new PlatformNotSupportedException(string.Format("COM registration of '{0}' is not available here", file));
		}

		public void UnRegister()
		{
			throw new PlatformNotSupportedException(string.Format("COM unregistration of '{0}' is not available here", file));
		}
	}
}
