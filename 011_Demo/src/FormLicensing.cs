/*
 * Shows the scripting component's build and license expiration date, opens support and sales pages
 * or a mail client through the shell, and lets the user enter a serial key. The constructor
 * creates one scripting object and one serial-key dialog, and both are reused for the form's life.
 * On load, the build string and expiration date are read from the scripting object. The register
 * button fills the dialog with a key read from the registry, and on OK calls Activate with the key
 * the dialog returns before refreshing the expiration text.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Diagnostics;

using Microsoft.Win32;

using AxScript;

namespace Demo
{
	/// <summary>
	/// Summary description for FormLicensing.
	/// </summary>
	public partial class FormLicensing : System.Windows.Forms.Form
	{
		internal System.Windows.Forms.Button ctlClose;
		internal System.Windows.Forms.LinkLabel ctlUrlSales;
		internal System.Windows.Forms.Label Label15;
		internal System.Windows.Forms.Label Label14;
		internal System.Windows.Forms.LinkLabel ctlUrlOrder;
		internal System.Windows.Forms.Label Label13;
		internal System.Windows.Forms.Label Label11;
		internal System.Windows.Forms.GroupBox GroupBox5;
		internal System.Windows.Forms.Label Label12;
		internal System.Windows.Forms.GroupBox GroupBox6;
		internal System.Windows.Forms.LinkLabel ctlMailSupport;
		internal System.Windows.Forms.Label Label10;
		internal System.Windows.Forms.Label Label9;
		internal System.Windows.Forms.LinkLabel ctlUrlSupport;
		internal System.Windows.Forms.Label Label8;
		internal System.Windows.Forms.Label Label6;
		internal System.Windows.Forms.GroupBox GroupBox3;
		internal System.Windows.Forms.Label Label7;
		internal System.Windows.Forms.GroupBox GroupBox4;
		internal System.Windows.Forms.Button ctlRegister;
		internal System.Windows.Forms.TextBox ctlExpirationDate;
		internal System.Windows.Forms.Label Label4;
		internal System.Windows.Forms.Label Label3;
		internal System.Windows.Forms.Label Label2;
		internal System.Windows.Forms.GroupBox GroupBox1;
		internal System.Windows.Forms.Label Label5;
		internal System.Windows.Forms.GroupBox GroupBox2;
		internal System.Windows.Forms.Label ctlVersion;
		internal System.Windows.Forms.Label Label1;

		/// <summary>
		/// Created once and reused, so every Register click opens the same dialog instance,
		/// prefilled through strSerialKey.
		/// </summary>
		FormLicensingSerial objLicensingSerialForm;
		AxScript.VBScript objScripting;

		public FormLicensing()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			objLicensingSerialForm = new FormLicensingSerial();
			objScripting = new AxScript.VBScript();
		}

private void FormLicensing_Load(object sender, System.EventArgs e)
{
	ctlVersion.Text = objScripting.Build;
	UpdateLicensingInfo();
}

private void ctlUrlSupport_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
{
	// Passing a URL or mailto string to Process.Start lets the shell open it with the default
	// browser or mail client; the other link handlers work the same way.
	Process.Start("http://www.toolkit-vendor.example/support/axscript");
}

private void ctlMailSupport_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
{
	Process.Start("mailto:support@toolkit-vendor.example");
}

private void ctlUrlOrder_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
{
    Process.Start("http://www.toolkit-vendor.example/sales/order#ProductCode=AX004");
}

private void ctlUrlSales_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
{
	Process.Start("http://www.toolkit-vendor.example/sales");
}

private void UpdateLicensingInfo()
{
	ctlExpirationDate.Text = objScripting.ExpirationDate;
}

/// <summary>
/// If the subkey or the value is missing, strSerial comes back unchanged, so the caller's empty
/// string passes through. When the value is found, the ref argument and the return value both hold
/// it.
/// </summary>
private string GetSerialKey(ref string strSerial)
{
	// Get serial from registry
	RegistryKey objKey;

	// Opened read-only; OpenSubKey returns null when the subkey does not exist.
	objKey = Registry.LocalMachine.OpenSubKey("Software\\BradeNor\\Scripting Toolkit", false);

	if (objKey == null)
		return strSerial;

	object objValue = objKey.GetValue("RegistrationKey");
	if (objValue != null)
		strSerial = objValue.ToString();

	objKey.Close();

	return strSerial;
}

private void ctlRegister_Click(object sender, System.EventArgs e)
{
	string strSerial = "";

	// The registry is read again on each click, so a key stored after the form opened still
	// appears.
	objLicensingSerialForm.strSerialKey = GetSerialKey(ref strSerial);

	if (objLicensingSerialForm.ShowDialog() == DialogResult.OK)
	{
		// Activate gets the key as it stands in the dialog when OK is pressed, and the expiration
		// text is refreshed afterwards.
		objScripting.Activate(objLicensingSerialForm.strSerialKey, 0);
		UpdateLicensingInfo();
	}
}

private void ctlClose_Click(object sender, System.EventArgs e)
{
	this.Close();
}
	}

}
