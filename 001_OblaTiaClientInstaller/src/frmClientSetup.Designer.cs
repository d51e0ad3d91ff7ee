namespace OblaTia_Client_Installer
{
    public partial class frmClientSetup : global::System.Windows.Forms.Form
    {

        // Required by the Windows Form Designer
        private global::System.ComponentModel.IContainer components;
        public frmClientSetup()
        {
            Load += new global::System.EventHandler(frmClientSetup_Load);
            InitializeComponent();
        }

        // Form overrides dispose to clean up the component list.
        [global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Panel1 = new global::System.Windows.Forms.Panel();
            Label3 = new global::System.Windows.Forms.Label();
            Label1 = new global::System.Windows.Forms.Label();
            btnCancel = new global::System.Windows.Forms.Button();
            btnNext = new global::System.Windows.Forms.Button();
            Panel2 = new global::System.Windows.Forms.Panel();
            Label2 = new global::System.Windows.Forms.Label();
            Panel1.SuspendLayout();
            Panel2.SuspendLayout();
            SuspendLayout();
            // 
            // Panel1
            // 
            Panel1.BackColor = global::System.Drawing.Color.White;
            Panel1.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            Panel1.Controls.Add(Label3);
            Panel1.Location = new global::System.Drawing.Point(0, -1);
            Panel1.Name = "Panel1";
            Panel1.Size = new global::System.Drawing.Size(504, 82);
            Panel1.TabIndex = 7;
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 13.0f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, (byte)0);
            Label3.Location = new global::System.Drawing.Point(19, 27);
            Label3.Name = "Label3";
            Label3.Size = new global::System.Drawing.Size(332, 22);
            Label3.TabIndex = 7;
            Label3.Text = "OblaTia Client Setup - Rapid Setup Mode";
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new global::System.Drawing.Point(21, 172);
            Label1.Name = "Label1";
            Label1.Size = new global::System.Drawing.Size(450, 26);
            Label1.TabIndex = 9;
            Label1.Text = "This will install OblaTia Client onto the Workstation, yet this screen should not be generally seen\r\nIf it is please click Next to continue";
            // 
            // btnCancel
            // 
            btnCancel.Location = new global::System.Drawing.Point(210, 12);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new global::System.Drawing.Size(86, 23);
            btnCancel.TabIndex = 4;
            btnCancel.Text = "Cancel";
            btnCancel.UseVisualStyleBackColor = true;
            // 
            // btnNext
            // 
            btnNext.Location = new global::System.Drawing.Point(397, 12);
            btnNext.Name = "btnNext";
            btnNext.Size = new global::System.Drawing.Size(86, 23);
            btnNext.TabIndex = 3;
            btnNext.Text = "Next >";
            btnNext.UseVisualStyleBackColor = true;
            btnNext.Click += new global::System.EventHandler(btnNext_Click);
            // 
            // Panel2
            // 
            Panel2.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            Panel2.Controls.Add(btnCancel);
            Panel2.Controls.Add(btnNext);
            Panel2.Location = new global::System.Drawing.Point(-8, 333);
            Panel2.Name = "Panel2";
            Panel2.Size = new global::System.Drawing.Size(513, 62);
            Panel2.TabIndex = 10;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 12.0f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, (byte)0);
            Label2.Location = new global::System.Drawing.Point(21, 110);
            Label2.Name = "Label2";
            Label2.Size = new global::System.Drawing.Size(239, 20);
            Label2.TabIndex = 11;
            Label2.Text = "Welcome To OblaTia Client Setup";
            // 
            // frmClientSetup
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new global::System.Drawing.Size(495, 389);
            Controls.Add(Label2);
            Controls.Add(Panel2);
            Controls.Add(Label1);
            Controls.Add(Panel1);
            Name = "frmClientSetup";
            StartPosition = global::System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "OblaTia Client Setup";
            Panel1.ResumeLayout(false);
            Panel1.PerformLayout();
            Panel2.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();
        }

        private global::System.Windows.Forms.Panel Panel1;
        private global::System.Windows.Forms.Label Label3;
        private global::System.Windows.Forms.Label Label1;
        private global::System.Windows.Forms.Button btnCancel;
        private global::System.Windows.Forms.Button btnNext;
        private global::System.Windows.Forms.Panel Panel2;
        private global::System.Windows.Forms.Label Label2;
    }
}
