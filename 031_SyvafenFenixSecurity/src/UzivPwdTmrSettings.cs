/*
 * Holds password timing and policy settings as plain get/set properties over private fields: two
 * integer lifetimes, flags for temporary passwords, MFA and time-limited passwords, and a policy
 * level.
 */
namespace Syvafen.Fenix.Security
{
	/// <summary>
	/// No property checks or converts its value; every setting stays zero or false until a caller
	/// assigns it.
	/// </summary>
	internal class UzivPwdTmrSettings
	{
		private int miLimitedPwdLifetimeSetting;

		private int miTempPwdLifetimeSetting;

		private bool mbUseTempPwdSetting;

		private bool mbUseMFA;

		private bool mbUseTimeLimitedPwdSetting;

		private int miPwdPolicyLevelSetting;

		private bool mbSettingsLoaded;

		public int LimitedPwdLifetimeSetting
		{
			get
			{
				return miLimitedPwdLifetimeSetting;
			}
			set
			{
				miLimitedPwdLifetimeSetting = value;
			}
		}

		public int TempPwdLifetimeSetting
		{
			get
			{
				return miTempPwdLifetimeSetting;
			}
			set
			{
				miTempPwdLifetimeSetting = value;
			}
		}

		public bool UseTempPwdSetting
		{
			get
			{
				return mbUseTempPwdSetting;
			}
			set
			{
				mbUseTempPwdSetting = value;
			}
		}

		public bool UseMFA
		{
			get
			{
				return mbUseMFA;
			}
			set
			{
				mbUseMFA = value;
			}
		}

		public bool UseTimeLimitedPwdSetting
		{
			get
			{
				return mbUseTimeLimitedPwdSetting;
			}
			set
			{
				mbUseTimeLimitedPwdSetting = value;
			}
		}

		public int PwdPolicyLevelSetting
		{
			get
			{
				return miPwdPolicyLevelSetting;
			}
			set
			{
				miPwdPolicyLevelSetting = value;
			}
		}
	}
}
