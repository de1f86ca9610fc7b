namespace SmppDemo.My
{
    [global::Microsoft.VisualBasic.CompilerServices.StandardModule()]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::Microsoft.VisualBasic.HideModuleName()]
    internal sealed class MySettingsProperty
    {
        [global::System.ComponentModel.Design.HelpKeyword("My.Settings")]
        internal static global::SmppDemo.My.MySettings Settings
        {
            get
            {
                return global::SmppDemo.My.MySettings.Default;
            }
        }
    }
}
