// Stand-in for ClickOnce's System.Deployment (Mono's System.Deployment.dll holds no types): this program is never network deployed.
using System;

namespace System.Deployment.Application
{
	public sealed class ApplicationDeployment
	{
		private ApplicationDeployment()
		{
		}
		public static bool IsNetworkDeployed
		{
			get { return false; }
		}
		/// <summary>
		/// Only a network deployed application has one.
		/// </summary>
		public static ApplicationDeployment CurrentDeployment
		{
			get { throw new InvalidOperationException("The application is not network deployed."); }
		}
		public string DataDirectory
		{
			get { return AppDomain.CurrentDomain.BaseDirectory; }
		}
	}
}
