/*
 * Shows a small borderless, topmost pop-up with an attiva/disattiva choice, a text box and a case
 * checkbox. The owner calls SetDestination and SetLocationAndWhat before showing it. Pressing Ok
 * passes the chosen action, the text, the checkbox state and the stored cosa value to
 * ImportForm.SelectFromString. The form is then hidden, not closed, so the same instance can be
 * shown again.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace IFCImport
{
	public class StringSelForm : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.RadioButton NoButton;
		private System.Windows.Forms.RadioButton SiButton;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox textBox1;
		private System.Windows.Forms.CheckBox checkBox1;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Button button1;
		
		
		protected ImportForm myparentForm;
		int cosa;
		
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		
		private void InitializeComponent()
		{
			this.NoButton = new System.Windows.Forms.RadioButton();
			this.SiButton = new System.Windows.Forms.RadioButton();
			this.label1 = new System.Windows.Forms.Label();
			this.textBox1 = new System.Windows.Forms.TextBox();
			this.checkBox1 = new System.Windows.Forms.CheckBox();
			this.panel1 = new System.Windows.Forms.Panel();
			this.button1 = new System.Windows.Forms.Button();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// NoButton
			// 
			this.NoButton.AutoSize = true;
			this.NoButton.Location = new System.Drawing.Point(6, 6);
			this.NoButton.Name = "NoButton";
			this.NoButton.Size = new System.Drawing.Size(72, 17);
			this.NoButton.TabIndex = 0;
			this.NoButton.TabStop = true;
			this.NoButton.Text = "disattiva /";
			this.NoButton.UseVisualStyleBackColor = true;
			// 
			// SiButton
			// 
			this.SiButton.AutoSize = true;
			this.SiButton.Location = new System.Drawing.Point(75, 6);
			this.SiButton.Name = "SiButton";
			this.SiButton.Size = new System.Drawing.Size(51, 17);
			this.SiButton.TabIndex = 1;
			this.SiButton.TabStop = true;
			this.SiButton.Text = "attiva";
			this.SiButton.UseVisualStyleBackColor = true;
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(28, 26);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(64, 13);
			this.label1.TabIndex = 2;
			this.label1.Text = "contenente:";
			// 
			// textBox1
			// 
			this.textBox1.Location = new System.Drawing.Point(31, 42);
			this.textBox1.Name = "textBox1";
			this.textBox1.Size = new System.Drawing.Size(216, 20);
			this.textBox1.TabIndex = 3;
			// 
			// checkBox1
			// 
			this.checkBox1.AutoSize = true;
			this.checkBox1.Location = new System.Drawing.Point(31, 72);
			this.checkBox1.Name = "checkBox1";
			this.checkBox1.Size = new System.Drawing.Size(97, 17);
			this.checkBox1.TabIndex = 4;
			this.checkBox1.Text = "maiusc/minusc";
			this.checkBox1.UseVisualStyleBackColor = true;
			// 
			// panel1
			// 
			this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel1.Controls.Add(this.button1);
			this.panel1.Controls.Add(this.checkBox1);
			this.panel1.Controls.Add(this.textBox1);
			this.panel1.Controls.Add(this.label1);
			this.panel1.Controls.Add(this.SiButton);
			this.panel1.Controls.Add(this.NoButton);
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(264, 94);
			this.panel1.TabIndex = 5;
			// 
			// button1
			// 
			this.button1.Location = new System.Drawing.Point(218, 68);
			this.button1.Name = "button1";
			this.button1.Size = new System.Drawing.Size(29, 21);
			this.button1.TabIndex = 5;
			this.button1.Text = "Ok";
			this.button1.UseVisualStyleBackColor = true;
			this.button1.Click += new System.EventHandler(this.button1_Click);
			// 
			// StringSelForm
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(266, 98);
			this.Controls.Add(this.panel1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "StringSelForm";
			this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
			this.Text = "StringSelForm";
			this.TopMost = true;
			this.Load += new System.EventHandler(this.StringSelForm_Load);
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			this.ResumeLayout(false);
		}
		
		
		public StringSelForm()
		{
			InitializeComponent();
		}
		
		public void SetLocationAndWhat( System.Drawing.Point dove, int col)
		{
			cosa = col;
			this.Left = dove.X;
			this.Top = dove.Y;
		}
		
		public void SetDestination( ImportForm myform)
		{
			myparentForm = myform;
		}
		
		private void RunSelection()
		{
			// Defaults to attiva when neither radio button is checked.
			cosafare mc = cosafare.attiva;
			
			if( NoButton.Checked )
			{
				mc = cosafare.disattiva;
			}
			else
			if( SiButton.Checked )
			{
				mc = cosafare.attiva;
			}	
			
			// myparentForm must already be set through SetDestination, otherwise this call throws
			// a NullReferenceException.
			myparentForm.SelectFromString( cosa, mc, textBox1.Text, checkBox1.Checked);
		}
		
		void StringSelForm_Load(object sender, System.EventArgs e)
		{
			// Shrinks the form to the panel so that only the bordered panel is visible.
			this.Height = panel1.Height;
			this.Width = panel1.Width;
		}
		void button1_Click(object sender, System.EventArgs e)
		{
			RunSelection();
			
			this.Hide();
		}
	}
}
