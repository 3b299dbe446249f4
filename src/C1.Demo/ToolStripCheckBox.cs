/*
 * Hosts a CheckBox in a tool strip, passes Checked through to it, and re-raises its CheckedChanged
 * event with the host item as the sender.
 */
using System;
using System.Windows.Forms;

namespace C1.Demo
{
	public class ToolStripCheckBox : ToolStripControlHost
	{
		public ToolStripCheckBox() : base(new CheckBox())
		{
			CheckBox.BackColor = System.Drawing.Color.Transparent;	
		}
		public CheckBox CheckBox
		{
			get
			{
				return Control as CheckBox;
			}
		}
		public bool Checked
		{
			get
			{
				return CheckBox.Checked;
			}
			set
			{
				CheckBox.Checked = value;
			}
		}

		private EventHandler checkedChanged;
		public event EventHandler CheckedChanged
		{
			add
			{
				checkedChanged += value;
			}
			remove
			{
				checkedChanged -= value;
			}
		}
		/// <summary>
		/// The forwarding handler is attached here and detached in OnUnsubscribeControlEvents, so
		/// the host re-raises CheckedChanged while the control's events are subscribed.
		/// </summary>
		protected override void OnSubscribeControlEvents(Control c)
		{
			base.OnSubscribeControlEvents(c);
			((CheckBox)c).CheckedChanged += new EventHandler(check_CheckedChanged);
		}
		protected override void OnUnsubscribeControlEvents(Control c)
		{
			base.OnUnsubscribeControlEvents(c);
			((CheckBox)c).CheckedChanged -= new EventHandler(check_CheckedChanged);
		}
		private void check_CheckedChanged(object sender, EventArgs e)
		{
			if (checkedChanged != null)
				checkedChanged(this, e);
		}
	}
}
