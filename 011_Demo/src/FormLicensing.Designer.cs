namespace Demo
{
    partial class FormLicensing
    {
        /// <summary>
        /// שדה תיאור המשתנים.
        ///</summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// ניקוי נכסים שבשימוש.
        /// </summary>
        /// <param name="disposing">
        /// true אם יש למשפך נכסים מנוהלים למחיקה; אחרת,‏ false.
        /// </param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region ‏‏‏Windows Form Designer generated code

        /// <summary>
        /// שיטה זו משמשת כתיאור התמיכה ב‏גרפי‏ קשרים.
        ///‏אסור לשנות את תוכן השיטה באמצעות עורך התוכן של הקוד.
        ///</summary>
        private void InitializeComponent()
        {
            this.ctlClose = new System.Windows.Forms.Button();
            this.ctlUrlSales = new System.Windows.Forms.LinkLabel();
            this.Label15 = new System.Windows.Forms.Label();
            this.Label14 = new System.Windows.Forms.Label();
            this.ctlUrlOrder = new System.Windows.Forms.LinkLabel();
            this.Label13 = new System.Windows.Forms.Label();
            this.Label11 = new System.Windows.Forms.Label();
            this.GroupBox5 = new System.Windows.Forms.GroupBox();
            this.Label12 = new System.Windows.Forms.Label();
            this.GroupBox6 = new System.Windows.Forms.GroupBox();
            this.ctlMailSupport = new System.Windows.Forms.LinkLabel();
            this.Label10 = new System.Windows.Forms.Label();
            this.Label9 = new System.Windows.Forms.Label();
            this.ctlUrlSupport = new System.Windows.Forms.LinkLabel();
            this.Label8 = new System.Windows.Forms.Label();
            this.Label6 = new System.Windows.Forms.Label();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.Label7 = new System.Windows.Forms.Label();
            this.GroupBox4 = new System.Windows.Forms.GroupBox();
            this.ctlRegister = new System.Windows.Forms.Button();
            this.ctlExpirationDate = new System.Windows.Forms.TextBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.ctlVersion = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.GroupBox5.SuspendLayout();
            this.GroupBox3.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ctlClose
            // 
            this.ctlClose.Location = new System.Drawing.Point(404, 292);
            this.ctlClose.Name = "ctlClose";
            this.ctlClose.Size = new System.Drawing.Size(100, 24);
            this.ctlClose.TabIndex = 91;
            this.ctlClose.Text = "Close";
            this.ctlClose.Click += new System.EventHandler(this.ctlClose_Click);
            // 
            // ctlUrlSales
            // 
            this.ctlUrlSales.Location = new System.Drawing.Point(368, 256);
            this.ctlUrlSales.Name = "ctlUrlSales";
            this.ctlUrlSales.Size = new System.Drawing.Size(148, 16);
            this.ctlUrlSales.TabIndex = 90;
            this.ctlUrlSales.TabStop = true;
            this.ctlUrlSales.Text = "www.toolkit-vendor.example/sales";
            this.ctlUrlSales.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.ctlUrlSales_LinkClicked);
            // 
            // Label15
            // 
            this.Label15.Location = new System.Drawing.Point(40, 256);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(340, 16);
            this.Label15.TabIndex = 89;
            this.Label15.Text = "For more information about licensing and pricing, please click here:";
            // 
            // Label14
            // 
            this.Label14.Location = new System.Drawing.Point(40, 240);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(428, 16);
            this.Label14.TabIndex = 88;
            this.Label14.Text = "After purchase, you will receive a license certificate (including serial key) vi" +
                "a e-mail.";
            // 
            // ctlUrlOrder
            // 
            this.ctlUrlOrder.Location = new System.Drawing.Point(320, 224);
            this.ctlUrlOrder.Name = "ctlUrlOrder";
            this.ctlUrlOrder.Size = new System.Drawing.Size(176, 16);
            this.ctlUrlOrder.TabIndex = 87;
            this.ctlUrlOrder.TabStop = true;
            this.ctlUrlOrder.Text = "www.toolkit-vendor.example/sales/order";
            this.ctlUrlOrder.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.ctlUrlOrder_LinkClicked);
            // 
            // Label13
            // 
            this.Label13.Location = new System.Drawing.Point(40, 224);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(292, 16);
            this.Label13.TabIndex = 86;
            this.Label13.Text = "You can purchase the product through the following URL:";
            // 
            // Label11
            // 
            this.Label11.Location = new System.Drawing.Point(12, 200);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(64, 16);
            this.Label11.TabIndex = 85;
            this.Label11.Text = "How to buy";
            // 
            // GroupBox5
            // 
            this.GroupBox5.Controls.Add(this.Label12);
            this.GroupBox5.Controls.Add(this.GroupBox6);
            this.GroupBox5.Location = new System.Drawing.Point(84, 204);
            this.GroupBox5.Name = "GroupBox5";
            this.GroupBox5.Size = new System.Drawing.Size(432, 4);
            this.GroupBox5.TabIndex = 84;
            this.GroupBox5.TabStop = false;
            this.GroupBox5.Text = "GroupBox5";
            // 
            // Label12
            // 
            this.Label12.Location = new System.Drawing.Point(-34, 76);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(68, 16);
            this.Label12.TabIndex = 5;
            this.Label12.Text = "Registration";
            // 
            // GroupBox6
            // 
            this.GroupBox6.Location = new System.Drawing.Point(34, 76);
            this.GroupBox6.Name = "GroupBox6";
            this.GroupBox6.Size = new System.Drawing.Size(304, 4);
            this.GroupBox6.TabIndex = 4;
            this.GroupBox6.TabStop = false;
            this.GroupBox6.Text = "GroupBox2";
            // 
            // ctlMailSupport
            // 
            this.ctlMailSupport.Location = new System.Drawing.Point(256, 168);
            this.ctlMailSupport.Name = "ctlMailSupport";
            this.ctlMailSupport.Size = new System.Drawing.Size(140, 16);
            this.ctlMailSupport.TabIndex = 83;
            this.ctlMailSupport.TabStop = true;
            this.ctlMailSupport.Text = "support@toolkit-vendor.example";
            this.ctlMailSupport.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.ctlMailSupport_LinkClicked);
            // 
            // Label10
            // 
            this.Label10.Location = new System.Drawing.Point(40, 168);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(228, 16);
            this.Label10.TabIndex = 82;
            this.Label10.Text = "To contact support, please send an e-mail to";
            // 
            // Label9
            // 
            this.Label9.Location = new System.Drawing.Point(40, 152);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(304, 16);
            this.Label9.TabIndex = 81;
            this.Label9.Text = "Here you find the Knowledge Base, documents and forum.";
            // 
            // ctlUrlSupport
            // 
            this.ctlUrlSupport.Location = new System.Drawing.Point(188, 136);
            this.ctlUrlSupport.Name = "ctlUrlSupport";
            this.ctlUrlSupport.Size = new System.Drawing.Size(212, 16);
            this.ctlUrlSupport.TabIndex = 80;
            this.ctlUrlSupport.TabStop = true;
            this.ctlUrlSupport.Text = "www.toolkit-vendor.example/support/axscript";
            this.ctlUrlSupport.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.ctlUrlSupport_LinkClicked);
            // 
            // Label8
            // 
            this.Label8.Location = new System.Drawing.Point(40, 136);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(160, 16);
            this.Label8.TabIndex = 79;
            this.Label8.Text = "For online support, please visit";
            // 
            // Label6
            // 
            this.Label6.Location = new System.Drawing.Point(12, 112);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(88, 16);
            this.Label6.TabIndex = 78;
            this.Label6.Text = "Product Support";
            // 
            // GroupBox3
            // 
            this.GroupBox3.Controls.Add(this.Label7);
            this.GroupBox3.Controls.Add(this.GroupBox4);
            this.GroupBox3.Location = new System.Drawing.Point(104, 116);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(412, 4);
            this.GroupBox3.TabIndex = 77;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "GroupBox3";
            // 
            // Label7
            // 
            this.Label7.Location = new System.Drawing.Point(-34, 76);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(68, 16);
            this.Label7.TabIndex = 5;
            this.Label7.Text = "Registration";
            // 
            // GroupBox4
            // 
            this.GroupBox4.Location = new System.Drawing.Point(34, 76);
            this.GroupBox4.Name = "GroupBox4";
            this.GroupBox4.Size = new System.Drawing.Size(304, 4);
            this.GroupBox4.TabIndex = 4;
            this.GroupBox4.TabStop = false;
            this.GroupBox4.Text = "GroupBox2";
            // 
            // ctlRegister
            // 
            this.ctlRegister.Location = new System.Drawing.Point(404, 72);
            this.ctlRegister.Name = "ctlRegister";
            this.ctlRegister.Size = new System.Drawing.Size(100, 24);
            this.ctlRegister.TabIndex = 76;
            this.ctlRegister.Text = "Enter serial key...";
            this.ctlRegister.Click += new System.EventHandler(this.ctlRegister_Click);
            // 
            // ctlExpirationDate
            // 
            this.ctlExpirationDate.Location = new System.Drawing.Point(144, 72);
            this.ctlExpirationDate.Name = "ctlExpirationDate";
            this.ctlExpirationDate.ReadOnly = true;
            this.ctlExpirationDate.Size = new System.Drawing.Size(244, 20);
            this.ctlExpirationDate.TabIndex = 75;
            // 
            // Label4
            // 
            this.Label4.Location = new System.Drawing.Point(40, 76);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(88, 16);
            this.Label4.TabIndex = 74;
            this.Label4.Text = "Expiration Date:";
            // 
            // Label3
            // 
            this.Label3.Location = new System.Drawing.Point(12, 24);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(272, 16);
            this.Label3.TabIndex = 73;
            this.Label3.Text = "Copyright (C) 1999-2009, BradeNor Software B.V.";
            // 
            // Label2
            // 
            this.Label2.Location = new System.Drawing.Point(12, 52);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(68, 16);
            this.Label2.TabIndex = 72;
            this.Label2.Text = "Registration";
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.Label5);
            this.GroupBox1.Controls.Add(this.GroupBox2);
            this.GroupBox1.Location = new System.Drawing.Point(80, 56);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(436, 4);
            this.GroupBox1.TabIndex = 71;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "GroupBox1";
            // 
            // Label5
            // 
            this.Label5.Location = new System.Drawing.Point(-34, 76);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(68, 16);
            this.Label5.TabIndex = 5;
            this.Label5.Text = "Registration";
            // 
            // GroupBox2
            // 
            this.GroupBox2.Location = new System.Drawing.Point(34, 76);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(304, 4);
            this.GroupBox2.TabIndex = 4;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "GroupBox2";
            // 
            // ctlVersion
            // 
            this.ctlVersion.Location = new System.Drawing.Point(157, 8);
            this.ctlVersion.Name = "ctlVersion";
            this.ctlVersion.Size = new System.Drawing.Size(76, 12);
            this.ctlVersion.TabIndex = 70;
            this.ctlVersion.Text = "<version>";
            // 
            // Label1
            // 
            this.Label1.Location = new System.Drawing.Point(12, 8);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(150, 16);
            this.Label1.TabIndex = 69;
            this.Label1.Text = "BradeNor Scripting Toolkit:";
            // 
            // FormLicensing
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(521, 326);
            this.Controls.Add(this.ctlClose);
            this.Controls.Add(this.ctlUrlSales);
            this.Controls.Add(this.Label15);
            this.Controls.Add(this.Label14);
            this.Controls.Add(this.ctlUrlOrder);
            this.Controls.Add(this.Label13);
            this.Controls.Add(this.Label11);
            this.Controls.Add(this.GroupBox5);
            this.Controls.Add(this.ctlMailSupport);
            this.Controls.Add(this.Label10);
            this.Controls.Add(this.Label9);
            this.Controls.Add(this.ctlUrlSupport);
            this.Controls.Add(this.Label8);
            this.Controls.Add(this.Label6);
            this.Controls.Add(this.GroupBox3);
            this.Controls.Add(this.ctlRegister);
            this.Controls.Add(this.ctlExpirationDate);
            this.Controls.Add(this.Label4);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.ctlVersion);
            this.Controls.Add(this.Label1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormLicensing";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Licensing";
            this.Load += new System.EventHandler(this.FormLicensing_Load);
            this.GroupBox5.ResumeLayout(false);
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
