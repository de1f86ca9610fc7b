/*
 * Main demo window: a fixed dialog with two grouped sections and a licensing button, each button
 * opening a child form modally. The three child forms are created once in the Load handler and
 * reused on every click. The click handlers therefore depend on Load having run first.
 */
namespace Demo
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Test application to demonstrate the BradeNor Scripting Toolkit .Net .
    /// </summary>
    public class FormDemo : Form
    {
        private System.ComponentModel.IContainer components;
        private GroupBox groupBox1;
        private Button buttonRemoteCommand;
        private Button buttonScripting;
        private Label label1;
        private GroupBox groupBox2;
        private Label label2;
        private Button buttonLicensing;
        /// <summary>
        /// Assigned in FormDemo_Load rather than the constructor, so it stays null until the form
        /// has loaded.
        /// </summary>
        private FormScripting objFormScripting;
        private FormRemoteCommand objFormRemoteCommand;
        private FormLicensing objFormLicensing;

        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.groupBox1 = new GroupBox();
            this.label1 = new Label();
            this.buttonScripting = new Button();
            this.buttonRemoteCommand = new Button();
            this.groupBox2 = new GroupBox();
            this.label2 = new Label();
            this.buttonLicensing = new Button();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.buttonScripting);
            this.groupBox1.Location = new Point(12, 9);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new Size(535, 85);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "VB Script";
            // 
            // label1
            // 
            this.label1.Location = new Point(188, 19);
            this.label1.Name = "label1";
            this.label1.Size = new Size(321, 58);
            this.label1.TabIndex = 1;
            this.label1.Text = "The VBScript interface can be used to run VBScript functions from your own application. Function results are stored as variables and can be used anywhere in your code.";
            this.label1.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // buttonScripting
            // 
            this.buttonScripting.Location = new Point(21, 35);
            this.buttonScripting.Name = "buttonScripting";
            this.buttonScripting.Size = new Size(149, 26);
            this.buttonScripting.TabIndex = 0;
            this.buttonScripting.Text = "Run VBScript Function...";
            this.buttonScripting.UseVisualStyleBackColor = true;
            this.buttonScripting.Click += new EventHandler(this.buttonScripting_Click);
            // 
            // buttonRemoteCommand
            // 
            this.buttonRemoteCommand.Location = new Point(21, 35);
            this.buttonRemoteCommand.Name = "buttonRemoteCommand";
            this.buttonRemoteCommand.Size = new Size(149, 26);
            this.buttonRemoteCommand.TabIndex = 1;
            this.buttonRemoteCommand.Text = "Run Command...";
            this.buttonRemoteCommand.UseVisualStyleBackColor = true;
            this.buttonRemoteCommand.Click += new EventHandler(this.buttonRemoteCommand_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Controls.Add(this.buttonRemoteCommand);
            this.groupBox2.Location = new Point(12, 105);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new Size(535, 85);
            this.groupBox2.TabIndex = 2;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Remote Command";
            // 
            // label2
            // 
            this.label2.Location = new Point(188, 18);
            this.label2.Name = "label2";
            this.label2.Size = new Size(336, 60);
            this.label2.TabIndex = 2;
            this.label2.Text = "The RemoteCommand interface can  be used to run processes on remote- and local Windows computers. Standard output and standard error are stored as variables and can be used anywhere in your code.";
            this.label2.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // buttonLicensing
            // 
            this.buttonLicensing.Location = new Point(431, 199);
            this.buttonLicensing.Name = "buttonLicensing";
            this.buttonLicensing.Size = new Size(116, 26);
            this.buttonLicensing.TabIndex = 3;
            this.buttonLicensing.Text = "&Licensing...";
            this.buttonLicensing.UseVisualStyleBackColor = true;
            this.buttonLicensing.Click += new EventHandler(this.buttonLicensing_Click);
            // 
            // FormDemo
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(560, 231);
            this.Controls.Add(this.buttonLicensing);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormDemo";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "BradeNor Scripting Toolkit Visual C#.Net Demo Application";
            this.Load += new EventHandler(this.FormDemo_Load);
            this.groupBox1.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        public FormDemo()
        {
            this.InitializeComponent();
        }

        private void FormDemo_Load(object sender, System.EventArgs e)
        {
            // Each child form is built once; closing a modal dialog hides it instead of disposing
            // it, so later ShowDialog calls reuse the same instance.
            this.objFormScripting = new FormScripting();
            this.objFormRemoteCommand = new FormRemoteCommand();
            this.objFormLicensing = new FormLicensing();
        }

        private void buttonScripting_Click(object sender, System.EventArgs e)
        {
            // Blocks until the scripting dialog closes.
            this.objFormScripting.ShowDialog();
        }

        private void buttonRemoteCommand_Click(object sender, System.EventArgs e)
        {
            this.objFormRemoteCommand.ShowDialog();
        }

        /// <summary>
        /// Shows the licensing dialog.
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
        private void buttonLicensing_Click(object sender, System.EventArgs e)
        {
            this.objFormLicensing.ShowDialog();
        }
    }
}
