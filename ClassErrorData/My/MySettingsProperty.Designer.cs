using System.CodeDom.Compiler;
using System.Diagnostics;

namespace ClassErrorData.My{
	[global::Microsoft.VisualBasic.HideModuleName()]
	[global::Microsoft.VisualBasic.CompilerServices.StandardModule()]
	[global::System.Diagnostics.DebuggerNonUserCode()]
	internal sealed class MySettingsProperty
    {
        [global::System.ComponentModel.Design.HelpKeyword("My.Settings")]
        internal static global::ClassErrorData.My.MySettings Settings
        {
            get
            {
                return global::ClassErrorData.My.MySettings.Default;
            }
        }
    }
}
