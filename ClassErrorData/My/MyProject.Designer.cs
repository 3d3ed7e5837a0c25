// What the VB My template gives a VB project and C# does not: My.MyProject.Application and
// My.MySettings.Default, for the two files in this folder.
namespace ClassErrorData.My
{
	internal static class MyProject
	{
		private static readonly MyApplication m_App = new MyApplication();

		internal static MyApplication Application
		{
			get
			{
				return m_App;
			}
		}
	}

	internal sealed class MySettings : global::System.Configuration.ApplicationSettingsBase
	{
		private static readonly MySettings defaultInstance = (MySettings)global::System.Configuration.ApplicationSettingsBase.Synchronized(new MySettings());

		public static MySettings Default
		{
			get
			{
				return defaultInstance;
			}
		}
	}
}
