/*
 * Saves and restores window layout as XML, keyed first by form name and then by control name:
 * column widths, row heights and row group states of Sheet controls, and the splitter position of
 * SplitContainer controls. AppendXml walks every open form, writes its layout under a given parent
 * element, keeps saved entries for forms that are not open, and caches the result as a string.
 * LoadXml caches a string that is read from outside. LoadConfig parses the cached string and
 * applies the matching entries to one form. Either LoadXml or AppendXml must run before
 * LoadConfig, or nothing is applied.
 */
using System;
using System.Xml;
using System.Windows.Forms;
using Belsara.Utilitys;
using GrapeCity.Win.ElTabelleSheet;
using Belsara.BaseCollections;

namespace Belsara.ElTabelle
{
	public class ControlConfig
	{
		/// <summary>
		/// Outer XML of the config root last read or written. It stays null until LoadXml or
		/// AppendXml runs.
		/// </summary>
		private string _configXml = null;

		public ControlConfig()
		{
		}

		public void LoadConfig(Form form)
		{
			if (_configXml != null)
			{
				XmlDocument doc = new XmlDocument();
				try
				{
					doc.LoadXml(_configXml);
				}
				catch
				{
				}
				// Entries are matched by Form.Name and then by Control.Name, so controls that
				// share a name on one form read the same entry.
				XmlElement parent = XmlTools.GetChildElement(doc.DocumentElement,form.Name);
				if (parent != null)
				{
					Control[] controls = ControlTools.GetAllControls(form);
					foreach (Control c in controls)
					{
						if (c is Sheet)
						{
							XmlElement controlElement = XmlTools.GetChildElement(parent,c.Name);
							if (controlElement != null)
							{
								// Each apply is wrapped on its own, so a bad entry skips only that
								// control and the rest of the form is still restored.
								try
								{
									LoadSheetConfig((Sheet)c,controlElement);
								}
								catch
								{
								}
							}
						}
						else if (c is SplitContainer)
						{
							XmlElement controlElement = XmlTools.GetChildElement(parent,c.Name);
							if (controlElement != null)
							{
								try
								{
									LoadSplitContainerConfig((SplitContainer)c,controlElement);
								}
								catch
								{
								}
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// ColumnInfo and RowInfo are always appended, even when empty. Columns and Rows are
		/// written only when the matching headers are visible and resizable, with one child per
		/// index from 0 to MaxColumns-1 or MaxRows-1.
		/// </summary>
		public void AppendSheetConfig(Sheet sheet,XmlElement controlElement)
		{
			#region ColumnWidth
			// Is there a Columnheader ??
			XmlElement pColInfo = controlElement.OwnerDocument.CreateElement("ColumnInfo");
			if (sheet.ColumnHeaders.Visible && sheet.ColumnHeaders.AllowResize)
			{
				XmlElement pCols = XmlTools.AppendElement(pColInfo,"Columns");
				for (int i = 0;i<sheet.MaxColumns;i++)
				{
					Column c = sheet.Columns[i];
					XmlElement pCol = XmlTools.AppendElement(pCols,"Column");
					XmlTools.AppendAttribute(pCol,"Index",i.ToString());
					XmlTools.AppendAttribute(pCol,"Width",c.Width.ToString());
				}
			}
			XmlTools.AppendElementIsChild(controlElement,pColInfo);
			#endregion ColumnWidth
			#region RowHeight
			// Is there a Rowheader ??			
			XmlElement pRowInfo = controlElement.OwnerDocument.CreateElement("RowInfo");
			if (sheet.RowHeaders.Visible && sheet.RowHeaders.AllowResize)
			{
				XmlElement pRows = XmlTools.AppendElement(pRowInfo,"Rows");
				for (int i = 0;i<sheet.MaxRows;i++)
				{
					Row r = sheet.Rows[i];
					XmlElement pRow = XmlTools.AppendElement(pRows,"Row");
					XmlTools.AppendAttribute(pRow,"Index",i.ToString());
					XmlTools.AppendAttribute(pRow,"Height",r.Height.ToString());
				}
			}
			#endregion RowHeight
			#region Groups
			if (sheet.Rows.GroupLevels >= 1)
			{
				XmlElement pGroups = XmlTools.AppendElement(pRowInfo,"Groups");
				for (int l = 1;l<=sheet.Rows.GroupLevels;l++)
				{
					int i = 0;
					// Group indexes restart at 0 for each level, in enumeration order. For
					// example, three groups at level 2 are written as Level 2 with Index 0, 1 and
					// 2, which is the position LoadSheetConfig uses with GetGroupInfo(level).
					foreach (GroupInfo gi in sheet.Rows.GetGroupInfo(l))
					{
						XmlElement pGroup = XmlTools.AppendElement(pGroups,"Group");
						XmlTools.AppendAttribute(pGroup,"Level",l.ToString());
						XmlTools.AppendAttribute(pGroup,"Index",i.ToString());
						// The state is stored as its integer value, and LoadSheetConfig casts it
						// back to GroupState.
						XmlTools.AppendAttribute(pGroup,"State",((int)gi.State).ToString());
						i++;
					}
				}
			}
			#endregion Groups
			XmlTools.AppendElementIsChild(controlElement,pRowInfo);
		}

		/// <summary>
		/// Reverses AppendSheetConfig. An entry whose attribute is missing falls back to -1 and is
		/// skipped by the range checks. Entries with an index outside the current column or row
		/// count are also ignored. Widths and heights are applied only when the sheet's headers are
		/// visible and resizable now, whatever they were when the config was saved.
		/// </summary>
		public void LoadSheetConfig(Sheet sheet,XmlElement controlElement)
		{
			// ColumnWidth
			XmlElement pColInfo = XmlTools.GetChildElement(controlElement,"ColumnInfo");
			if (pColInfo != null)
			{
				if (sheet.ColumnHeaders.Visible && sheet.ColumnHeaders.AllowResize)
				{
					XmlElement pCols = XmlTools.GetChildElement(pColInfo,"Columns");
					if (pCols != null)
					{
						foreach (XmlElement pCol in pCols.ChildNodes)
						{
							int index = ConvertValue.ToInt(XmlTools.GetAttributeValue(pCol,"Index","-1"));
							int width = ConvertValue.ToInt(XmlTools.GetAttributeValue(pCol,"Width","-1"));
							if (index >=0 && index < sheet.Columns.Count && width >= 0)
							{
								sheet.Columns[index].Width = width;
							}
						}
					}
				}
			}
			//RowHeight
			XmlElement pRowInfo = XmlTools.GetChildElement(controlElement,"RowInfo");
			if (pRowInfo != null)
			{
				if (sheet.RowHeaders.Visible && sheet.RowHeaders.AllowResize)
				{
					XmlElement pRows = XmlTools.GetChildElement(pRowInfo,"Rows");
					if (pRows != null)
					{
						foreach (XmlElement pRow in pRows.ChildNodes)
						{
							int index = ConvertValue.ToInt(XmlTools.GetAttributeValue(pRow,"Index","-1"));
							int height = ConvertValue.ToInt(XmlTools.GetAttributeValue(pRow,"Height","-1"));
							if (index >=0 && index < sheet.Rows.Count && height >= 0)
							{
								sheet.Rows[index].Height = height;
							}
						}

					}
				}
				// Groups are restored only if the sheet already has group levels. A missing Level
				// defaults to 0, which the level >= 1 check rejects.
				if (sheet.Rows.GroupLevels >= 1)
				{
					XmlElement pGroups = XmlTools.GetChildElement(pRowInfo,"Groups");
					if (pGroups != null)
					{
						foreach (XmlElement pGroup in pGroups.ChildNodes)
						{
							int level = ConvertValue.ToInt(XmlTools.GetAttributeValue(pGroup,"Level","0"));
							int index = ConvertValue.ToInt(XmlTools.GetAttributeValue(pGroup,"Index","-1"));
							// A missing State falls back to the integer 1 cast to GroupState.
							GroupState state = (GroupState)ConvertValue.ToInt(XmlTools.GetAttributeValue(pGroup,"State",1.ToString()));
							if (level >= 1 && index >= 0 
								&& index < sheet.Rows.GetGroupInfo(level).Count)
							{
								sheet.Rows.GetGroupInfo(level)[index].State = state;
							}
						}
					}
				}
			}
		}
		public void AppendSplitContainerConfig(SplitContainer control,XmlElement controlElement)
		{
			XmlTools.AppendAttribute(controlElement,"SplitterDistance",control.SplitterDistance.ToString());
		}

		public void LoadSplitContainerConfig(SplitContainer control,XmlElement controlElement)
		{
			// The current distance is passed as the default, so a missing attribute leaves the
			// splitter where it is.
			control.SplitterDistance = ConvertValue.ToInt(XmlTools.GetAttributeValue(controlElement,"SplitterDistance",control.SplitterDistance.ToString()));
		}
		public void LoadXml(XmlElement parent)
		{
			// Stores the element itself and not just its children, because LoadConfig and
			// AppendXml look for form entries among the children of the parsed root.
			_configXml = parent.OuterXml;
		}
		public void AppendXml(XmlElement parent)
		{
			XmlDocument oldConfig = null;
			if (_configXml != null)
			{
				oldConfig = new XmlDocument();
				oldConfig.LoadXml(_configXml);
			}
			// Only forms open at this moment are written from live controls.
			foreach (Form f in Application.OpenForms)
			{
				XmlElement pForm = parent.OwnerDocument.CreateElement(f.Name);
				Control[] controls = ControlTools.GetAllControls(f);
				foreach (Control c in controls)
				{
					if (c is Sheet)
					{
						XmlElement controlElement = parent.OwnerDocument.CreateElement(c.Name);
						AppendSheetConfig((Sheet)c,controlElement);
						XmlTools.AppendElementIsChild(pForm,controlElement);
					}
					else if (c is SplitContainer)
					{
						XmlElement controlElement = parent.OwnerDocument.CreateElement(c.Name);
						AppendSplitContainerConfig((SplitContainer)c,controlElement);
						XmlTools.AppendElementIsChild(pForm,controlElement);
					}
				}
				XmlTools.AppendElementIsChild(parent,pForm);
				if (oldConfig != null)
				{
					XmlElement oldForm = XmlTools.GetChildElement(oldConfig.DocumentElement,f.Name);
					if (oldForm != null)
					{
						// Removes the entry of each form that is open, so that after the loop
						// oldConfig holds only forms that were not open. Their saved layout is
						// then copied over rather than lost.
						oldConfig.DocumentElement.RemoveChild(oldForm);
					}
				}
			}
			if (oldConfig != null)
			{
				foreach (XmlElement pForm in oldConfig.DocumentElement.ChildNodes)
				{
					// The entry is rebuilt from its name and inner XML only. This matches how form
					// elements are written above, with no attributes of their own.
					XmlElement xe = XmlTools.AppendElement(parent,pForm.Name);
					xe.InnerXml = pForm.InnerXml;
				}
			}
			// Caches the merged result so that a later LoadConfig applies the layout that was just
			// written.
			_configXml = parent.OuterXml;
		}
	}
}
