/*
 * Builds a two-column drop-down editor from a list of property associations and a list of verb
 * names, and writes each edit straight back to the association kept in the editing item's Tag.
 * Null entries become full-width separators and Boolean properties become full-width check boxes.
 * Enum properties become a label plus a combo box of the enum's fields, and any other property
 * becomes a label plus a text box. Verbs become link labels that raise LinkClicked with the verb
 * text, and ActionListRenderer paints the gradient background and horizontal separators.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;

namespace C1.Demo
{
	public class ActionListDropDown : ToolStripDropDown
	{
		/// <summary>
		/// When a container is given, the drop-down is added to it so that it is part of that
		/// container. Layout is suspended while the items are added and resumed once at the end.
		/// </summary>
		public ActionListDropDown(IContainer container, ArrayList properties, string[] verbs)
		{
			if (container != null)
				container.Add(this);

			this.SuspendLayout();

			this.LayoutStyle = ToolStripLayoutStyle.Table;			
			this.RenderMode = ToolStripRenderMode.Professional;
			this.Renderer = new ActionListRenderer();

			// Items fill the table left to right, two cells per row. A label and its editor share
			// a row, while separators and check boxes span both columns and take a row alone.
			TableLayoutSettings layout = LayoutSettings as TableLayoutSettings;
			layout.ColumnCount = 2;
			layout.RowCount = properties.Count;

			for (int n = 0; n < properties.Count; n++)
			{
				// Any entry that is not an Association, including null, is treated as a separator.
				Association assoc = properties[n] as Association;

				if (assoc == null)
				{
					ToolStripSeparator separator = new ToolStripSeparator();
					separator.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
					this.Items.Add(separator);
					layout.SetColumnSpan(separator, 2);
				}
				else if (assoc.Descriptor.PropertyType == Type.GetType("System.Boolean"))
				{
					ToolStripCheckBox chk = new ToolStripCheckBox();
					chk.Checked = (bool)assoc.Value;
					chk.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
					chk.Padding = new Padding(3, 0, 3, 0);
					chk.Tag = assoc;
					chk.Text = assoc.Descriptor.Name + " ";
					chk.CheckedChanged += new EventHandler(chk_CheckedChanged);
					this.Items.Add(chk);
					layout.SetColumnSpan(chk, 2);
				}
				else
				{
					ToolStripLabel l = new ToolStripLabel();
					l.Text = assoc.Descriptor.Name;
					l.AutoSize = true;
					l.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
					l.TextAlign = ContentAlignment.MiddleLeft;
					this.Items.Add(l);

					if (assoc.Descriptor.PropertyType.IsEnum)
					{
						ToolStripComboBox box = new ToolStripComboBox();
						// The public static fields declared on an enum type are its named members,
						// so the combo lists one FieldInfo per member, and box_Format shows each
						// one by its Name.
						BindingFlags flags = BindingFlags.Static | BindingFlags.Public | BindingFlags.DeclaredOnly;
						FieldInfo[] fields = assoc.Descriptor.PropertyType.GetFields(flags);

						box.Tag = assoc;
						box.ComboBox.FormattingEnabled = true;
						box.ComboBox.Format += new ListControlConvertEventHandler(box_Format);
						box.SelectedIndexChanged += new EventHandler(box_SelectedIndexChanged);
						box.Items.AddRange(fields);
						box.Text = assoc.Value.ToString();
						box.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;

						this.Items.Add(box);
					}
					else
					{
						ToolStripTextBox txt = new ToolStripTextBox();
						txt.Text = assoc.Value.ToString();
						txt.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
						txt.Tag = assoc;
						// Text edits are written back only when the box loses focus, and always as
						// a string.
						txt.LostFocus += new EventHandler(txt_LostFocus);
						this.Items.Add(txt);
					}
				}
			}

			// Verb links are added only when there is at least one verb and at least one property,
			// so with no properties the verbs are not shown.
			if (verbs.Length > 0 && properties.Count > 0)
			{
				ToolStripSeparator separator = new ToolStripSeparator();
				separator.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
				this.Items.Add(separator);
				layout.SetColumnSpan(separator, 2);

				for (int n = 0; n < verbs.Length; n++)
				{
					ToolStripLabel l = new ToolStripLabel();
					l.Text = verbs[n];
					l.AutoSize = true;
					l.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
					l.TextAlign = ContentAlignment.MiddleLeft;
					l.IsLink = true;
					l.LinkBehavior = LinkBehavior.HoverUnderline;
					l.Click += new EventHandler(link_Click);
					this.Items.Add(l);
				}
			}

			this.ResumeLayout();
		}
		/// <summary>
		/// Raises LinkClicked with the clicked label's text, which is the verb name it was built
		/// from.
		/// </summary>
		private void link_Click(object sender, EventArgs e)
		{
			ToolStripLabel l = sender as ToolStripLabel;

			if (l != null && linkClicked != null)
			{
				linkClicked(this, new LinkClickedEventArgs(l.Text));
			}
		}
		private LinkClickedEventHandler linkClicked;
		public event LinkClickedEventHandler LinkClicked
		{
			add
			{
				linkClicked += value;
			}
			remove
			{
				linkClicked -= value;
			}
		}
		private void box_SelectedIndexChanged(object sender, EventArgs e)
		{
			ToolStripComboBox box = sender as ToolStripComboBox;

			if (box != null)
			{
				Association assoc = box.Tag as Association;
				FieldInfo info = box.SelectedItem as FieldInfo;

				// GetRawConstantValue returns the member's underlying constant rather than an
				// enum-typed value. A null selection leaves the value unchanged.
				if (info != null)
					assoc.Value = info.GetRawConstantValue();
			}
		}
		/// <summary>
		/// Makes the combo display each field's Name instead of the FieldInfo's own string form.
		/// </summary>
		private void box_Format(object sender, ListControlConvertEventArgs e)
		{
			FieldInfo info = e.ListItem as FieldInfo;

			if (info != null)
				e.Value = info.Name;
		}
		/// <summary>
		/// Two pixels on every side around the table of items.
		/// </summary>
		protected override Padding DefaultPadding
		{
			get
			{
				return new Padding(2);
			}
		}
		/// <summary>
		/// Unlike the text box, a check box writes its Boolean value back on every toggle.
		/// </summary>
		private void chk_CheckedChanged(object sender, EventArgs e)
		{
			ToolStripCheckBox chk = sender as ToolStripCheckBox;

			if (chk != null)
			{
				Association assoc = chk.Tag as Association;
				assoc.Value = chk.Checked;
			}
		}
		private void txt_LostFocus(object sender, EventArgs e)
		{
			ToolStripTextBox txt = sender as ToolStripTextBox;

			if (txt != null)
			{
				Association assoc = txt.Tag as Association;
				assoc.Value = txt.Text;
			}
		}
	}
	internal class ActionListRenderer : ToolStripProfessionalRenderer
	{
		/// <summary>
		/// Fills the background with a horizontal gradient from the menu strip's end colour to its
		/// begin colour, starting two pixels below the top of the affected bounds.
		/// </summary>
		protected override void OnRenderToolStripBackground(ToolStripRenderEventArgs e)
		{
			Graphics g = e.Graphics;
			Rectangle r = e.AffectedBounds;
			r.Y += 2;
			r.Height -= 2;
			Color c1 = ProfessionalColors.MenuStripGradientEnd;
			Color c2 = ProfessionalColors.MenuStripGradientBegin;

			using (Brush b = new System.Drawing.Drawing2D.LinearGradientBrush(r, c1, c2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
				g.FillRectangle(b, r);
		}
		/// <summary>
		/// Static, so it is shared by every renderer instance. It keeps OnRenderSeparator from
		/// re-entering itself while the base call is drawing.
		/// </summary>
		private static bool rendering = false;
		protected override void OnRenderSeparator(ToolStripSeparatorRenderEventArgs e)
		{
			if (!rendering)
			{
				rendering = true;

				ToolStripSeparator s = e.Item as ToolStripSeparator;
				// The arguments are rebuilt with vertical set to false, so each separator is drawn
				// as a horizontal line across its table row.
				base.OnRenderSeparator(new ToolStripSeparatorRenderEventArgs(e.Graphics, s, false));

				rendering = false;
			}
		}
		protected override void OnRenderLabelBackground(ToolStripItemRenderEventArgs e)
		{
			base.OnRenderLabelBackground(e);
		}
	}
}
