namespace PelnoTec
{
    partial class FormSortSetting
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.GroupBoxColumn = new System.Windows.Forms.GroupBox();
            this.RadioButtonName = new System.Windows.Forms.RadioButton();
            this.RadioButtonDate = new System.Windows.Forms.RadioButton();
            this.RadioButtonSize = new System.Windows.Forms.RadioButton();
            this.GroupBoxOrder = new System.Windows.Forms.GroupBox();
            this.RadioButtonAscending = new System.Windows.Forms.RadioButton();
            this.RadioButtonDescending = new System.Windows.Forms.RadioButton();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.GroupBoxColumn.SuspendLayout();
            this.GroupBoxOrder.SuspendLayout();
            this.SuspendLayout();
            // 
            // GroupBoxColumn
            // 
            this.GroupBoxColumn.Controls.Add(this.RadioButtonName);
            this.GroupBoxColumn.Controls.Add(this.RadioButtonDate);
            this.GroupBoxColumn.Controls.Add(this.RadioButtonSize);
            this.GroupBoxColumn.Location = new System.Drawing.Point(16, 14);
            this.GroupBoxColumn.Margin = new System.Windows.Forms.Padding(4);
            this.GroupBoxColumn.Name = "GroupBoxColumn";
            this.GroupBoxColumn.Padding = new System.Windows.Forms.Padding(4);
            this.GroupBoxColumn.Size = new System.Drawing.Size(170, 130);
            this.GroupBoxColumn.TabIndex = 0;
            this.GroupBoxColumn.TabStop = false;
            this.GroupBoxColumn.Text = "並べ替えの項目";
            // 
            // RadioButtonName
            // 
            this.RadioButtonName.AutoSize = true;
            this.RadioButtonName.Location = new System.Drawing.Point(18, 30);
            this.RadioButtonName.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButtonName.Name = "RadioButtonName";
            this.RadioButtonName.Size = new System.Drawing.Size(58, 22);
            this.RadioButtonName.TabIndex = 0;
            this.RadioButtonName.TabStop = true;
            this.RadioButtonName.Text = "名前";
            this.RadioButtonName.UseVisualStyleBackColor = true;
            // 
            // RadioButtonDate
            // 
            this.RadioButtonDate.AutoSize = true;
            this.RadioButtonDate.Location = new System.Drawing.Point(18, 62);
            this.RadioButtonDate.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButtonDate.Name = "RadioButtonDate";
            this.RadioButtonDate.Size = new System.Drawing.Size(86, 22);
            this.RadioButtonDate.TabIndex = 1;
            this.RadioButtonDate.Text = "更新日時";
            this.RadioButtonDate.UseVisualStyleBackColor = true;
            // 
            // RadioButtonSize
            // 
            this.RadioButtonSize.AutoSize = true;
            this.RadioButtonSize.Location = new System.Drawing.Point(18, 94);
            this.RadioButtonSize.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButtonSize.Name = "RadioButtonSize";
            this.RadioButtonSize.Size = new System.Drawing.Size(65, 22);
            this.RadioButtonSize.TabIndex = 2;
            this.RadioButtonSize.Text = "サイズ";
            this.RadioButtonSize.UseVisualStyleBackColor = true;
            // 
            // GroupBoxOrder
            // 
            this.GroupBoxOrder.Controls.Add(this.RadioButtonAscending);
            this.GroupBoxOrder.Controls.Add(this.RadioButtonDescending);
            this.GroupBoxOrder.Location = new System.Drawing.Point(200, 14);
            this.GroupBoxOrder.Margin = new System.Windows.Forms.Padding(4);
            this.GroupBoxOrder.Name = "GroupBoxOrder";
            this.GroupBoxOrder.Padding = new System.Windows.Forms.Padding(4);
            this.GroupBoxOrder.Size = new System.Drawing.Size(170, 130);
            this.GroupBoxOrder.TabIndex = 1;
            this.GroupBoxOrder.TabStop = false;
            this.GroupBoxOrder.Text = "並べ替えの順序";
            // 
            // RadioButtonAscending
            // 
            this.RadioButtonAscending.AutoSize = true;
            this.RadioButtonAscending.Location = new System.Drawing.Point(18, 30);
            this.RadioButtonAscending.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButtonAscending.Name = "RadioButtonAscending";
            this.RadioButtonAscending.Size = new System.Drawing.Size(58, 22);
            this.RadioButtonAscending.TabIndex = 0;
            this.RadioButtonAscending.TabStop = true;
            this.RadioButtonAscending.Text = "昇順";
            this.RadioButtonAscending.UseVisualStyleBackColor = true;
            // 
            // RadioButtonDescending
            // 
            this.RadioButtonDescending.AutoSize = true;
            this.RadioButtonDescending.Location = new System.Drawing.Point(18, 62);
            this.RadioButtonDescending.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButtonDescending.Name = "RadioButtonDescending";
            this.RadioButtonDescending.Size = new System.Drawing.Size(58, 22);
            this.RadioButtonDescending.TabIndex = 1;
            this.RadioButtonDescending.Text = "降順";
            this.RadioButtonDescending.UseVisualStyleBackColor = true;
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(108, 158);
            this.btnOK.Margin = new System.Windows.Forms.Padding(4);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(124, 29);
            this.btnOK.TabIndex = 2;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(246, 158);
            this.btnCancel.Margin = new System.Windows.Forms.Padding(4);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(124, 29);
            this.btnCancel.TabIndex = 3;
            this.btnCancel.Text = "キャンセル";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // FormSortSetting
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 18F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(386, 202);
            this.Controls.Add(this.GroupBoxColumn);
            this.Controls.Add(this.GroupBoxOrder);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormSortSetting";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "ソート設定";
            this.Load += new System.EventHandler(this.FormSortSetting_Load);
            this.GroupBoxColumn.ResumeLayout(false);
            this.GroupBoxColumn.PerformLayout();
            this.GroupBoxOrder.ResumeLayout(false);
            this.GroupBoxOrder.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        internal System.Windows.Forms.GroupBox GroupBoxColumn;
        internal System.Windows.Forms.RadioButton RadioButtonName;
        internal System.Windows.Forms.RadioButton RadioButtonDate;
        internal System.Windows.Forms.RadioButton RadioButtonSize;
        internal System.Windows.Forms.GroupBox GroupBoxOrder;
        internal System.Windows.Forms.RadioButton RadioButtonAscending;
        internal System.Windows.Forms.RadioButton RadioButtonDescending;
        internal System.Windows.Forms.Button btnOK;
        internal System.Windows.Forms.Button btnCancel;
    }
}
