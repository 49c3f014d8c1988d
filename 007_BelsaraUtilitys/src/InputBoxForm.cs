/*
 * A modal text prompt: the caller sets Prompt and optionally Response, shows the form, then reads
 * Response back. The OK and Cancel buttons carry DialogResult values and also serve as
 * AcceptButton and CancelButton, so Enter and Esc end the dialog with the matching result.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Belsara.Utilitys
{
	/// <summary>
	/// InputBox ダイアログクラス
	/// </summary>
	public class InputBoxForm : System.Windows.Forms.Form
	{
        private System.ComponentModel.IContainer components;

        private System.Windows.Forms.Button cancelButton;
        private System.Windows.Forms.Button oKButton;
        private System.Windows.Forms.TextBox responseTextBox;
        private System.Windows.Forms.Label promptLabel;


        #region Windows Form Designer generated code
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.cancelButton = new System.Windows.Forms.Button();
            this.oKButton = new System.Windows.Forms.Button();
            this.responseTextBox = new System.Windows.Forms.TextBox();
            this.promptLabel = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // cancelButton
            // 
            this.cancelButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cancelButton.Location = new System.Drawing.Point(242, 52);
            this.cancelButton.Name = "cancelButton";
            this.cancelButton.Size = new System.Drawing.Size(90, 20);
            this.cancelButton.TabIndex = 2;
            this.cancelButton.Text = "キャンセル";
            this.cancelButton.UseVisualStyleBackColor = true;
            this.cancelButton.Click += new System.EventHandler(this.cancelButton_Click);
            // 
            // oKButton
            // 
            this.oKButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.oKButton.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.oKButton.Location = new System.Drawing.Point(146, 52);
            this.oKButton.Name = "oKButton";
            this.oKButton.Size = new System.Drawing.Size(90, 20);
            this.oKButton.TabIndex = 1;
            this.oKButton.Text = "OK";
            this.oKButton.UseVisualStyleBackColor = true;
            this.oKButton.Click += new System.EventHandler(this.oKButton_Click);
            // 
            // responseTextBox
            // 
            this.responseTextBox.Location = new System.Drawing.Point(12, 24);
            this.responseTextBox.Name = "responseTextBox";
            this.responseTextBox.Size = new System.Drawing.Size(320, 19);
            this.responseTextBox.TabIndex = 0;
            // 
            // promptLabel
            // 
            this.promptLabel.AutoSize = true;
            this.promptLabel.Location = new System.Drawing.Point(12, 9);
            this.promptLabel.Name = "promptLabel";
            this.promptLabel.Size = new System.Drawing.Size(43, 12);
            this.promptLabel.TabIndex = 3;
            this.promptLabel.Text = "Prompt:";
            // 
            // InputBoxForm
            // 
            this.AcceptButton = this.oKButton;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cancelButton;
            this.ClientSize = new System.Drawing.Size(342, 84);
            this.Controls.Add(this.promptLabel);
            this.Controls.Add(this.responseTextBox);
            this.Controls.Add(this.oKButton);
            this.Controls.Add(this.cancelButton);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "InputBoxForm";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Title";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion

        /// <summary>
        /// 標準コンストラクタ
        /// </summary>
        public InputBoxForm()
		{
			InitializeComponent();
		}

        /// <summary>
        /// プロンプト
        /// </summary>
        public string Prompt
		{
            get
            {
                return promptLabel.Text;
            }
            set
            {
                promptLabel.Text = value;
            }
        }

        /// <summary>
        /// テキスト
        /// </summary>
        public string Response
        {
            get
            {
                return responseTextBox.Text;
            }
            set
            {
                responseTextBox.Text = value;
            }
        }

        /// <summary>
        /// OKボタンをクリック
        /// </summary>
        private void oKButton_Click(object sender, System.EventArgs e)
		{
            // After a click on a button that has DialogResult set, the form keeps that result as
            // its own DialogResult. When shown with ShowDialog, the form is hidden rather than
            // disposed, so Response can still be read.
            Close();
        }

        /// <summary>
        /// キャンセルボタンをクリック
        /// </summary>
		private void cancelButton_Click(object sender, System.EventArgs e)
		{
			Close();
		}
	}
}
