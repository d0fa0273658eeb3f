// Stand-in for the DevExpress WinForms controls, which can't be had here. It is not the real
// library: it holds only the types and members the e-invoice program's C# files use, built on
// System.Windows.Forms (grid = DataGridView, nav bar = link labels, ribbon = a strip of buttons
// and the skin combo).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class AppearanceOptions
    {
        public bool UseBackColor { get; set; }
        public bool UseFont { get; set; }
        public bool UseImage { get; set; }
    }

    // Colours and font of an owner; a control owner takes them at once.
    public class AppearanceObject
    {
        readonly Control owner;
        Color backColor;
        Font font;
        public AppearanceObject(Control owner = null) { this.owner = owner; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        /// <summary>
        /// Assigning BackColor or Font here changes the owner at once and leaves Options untouched,
        /// and the Use flags are never read. DevExpress instead switches on the matching Use flag
        /// when such a value is assigned.
        /// </summary>
        public Color BackColor { get { return backColor; } set { backColor = value; if (owner != null) owner.BackColor = value; } }
        public Font Font { get { return font; } set { font = value; if (owner != null) owner.Font = value; } }
    }
}

namespace DevExpress.LookAndFeel
{
    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel(IContainer container) { container.Add(this); }
    }

    // A skin is three colours here: back, accent (buttons, grid headers) and text. Choosing one
    // recolours the open forms at once; XtraForms and PanelControl screens shown later take it then.
    public class UserLookAndFeel
    {
        public static UserLookAndFeel Default { get; } = new UserLookAndFeel();

        static readonly Dictionary<string, Color[]> skins = new Dictionary<string, Color[]>
        {
            { "DevExpress Style", new[] { Color.FromArgb(240, 240, 240), Color.FromArgb(210, 214, 222), Color.Black } },
            { "Office 2007 Blue", new[] { Color.FromArgb(191, 219, 255), Color.FromArgb(101, 147, 207), Color.Black } },
            { "Office 2007 Green", new[] { Color.FromArgb(206, 229, 200), Color.FromArgb(117, 160, 100), Color.Black } },
            { "Office 2010 Silver", new[] { Color.FromArgb(233, 236, 240), Color.FromArgb(180, 186, 196), Color.Black } },
            { "Black", new[] { Color.FromArgb(64, 64, 64), Color.FromArgb(30, 30, 30), Color.White } },
            { "Blue", new[] { Color.FromArgb(207, 221, 238), Color.FromArgb(86, 125, 176), Color.Black } },
            { "Caramel", new[] { Color.FromArgb(239, 228, 204), Color.FromArgb(190, 150, 90), Color.Black } },
            { "Lilian", new[] { Color.FromArgb(232, 224, 242), Color.FromArgb(160, 140, 190), Color.Black } },
            { "Money Twins", new[] { Color.FromArgb(212, 227, 242), Color.FromArgb(117, 152, 194), Color.Black } },
            { "Seven", new[] { Color.FromArgb(232, 240, 248), Color.FromArgb(140, 170, 210), Color.Black } },
        };
        string skinName;

        public string SkinName
        {
            get { return skinName; }
            set
            {
                skinName = value;
                foreach (Form f in Application.OpenForms) Apply(f);
            }
        }

        internal void Apply(Control control)
        {
            Color[] c;
            if (skinName == null || !skins.TryGetValue(skinName, out c)) return;
            if (control is Form || control is DevExpress.XtraEditors.PanelControl || control is DevExpress.XtraEditors.GroupControl)
            {
                control.BackColor = c[0];
                control.ForeColor = c[2];
            }
            else if (control is Button)
            {
                control.BackColor = c[1];
            }
            DataGridView grid = control as DataGridView;
            if (grid != null)
            {
                grid.BackgroundColor = c[0];
                grid.EnableHeadersVisualStyles = false;
                grid.ColumnHeadersDefaultCellStyle.BackColor = c[1];
                grid.ColumnHeadersDefaultCellStyle.ForeColor = c[2];
            }
            foreach (Control child in control.Controls) Apply(child);
        }
    }
}

namespace DevExpress.Skins
{
    public class SkinContainer
    {
        public SkinContainer(string name) { SkinName = name; }
        public string SkinName { get; private set; }
    }

    public class SkinManager
    {
        public static SkinManager Default { get; } = new SkinManager();
        /// <summary>
        /// This skin list is fixed to these ten names. In DevExpress it holds the skins registered
        /// by the loaded skin libraries.
        /// </summary>
        public List<SkinContainer> Skins { get; } = new[] { "DevExpress Style", "Office 2007 Blue", "Office 2007 Green",
            "Office 2010 Silver", "Black", "Blue", "Caramel", "Lilian", "Money Twins", "Seven" }
            .Select(n => new SkinContainer(n)).ToList();
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum ButtonPredefines { Combo }

    public class EditorButton
    {
        public EditorButton() { }
        /// <summary>
        /// The kind argument is ignored in this stub, unlike DevExpress, whose editor button keeps
        /// it as its Kind.
        /// </summary>
        public EditorButton(ButtonPredefines kind) { }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    using DevExpress.XtraEditors.Controls;

    public class RepositoryItem : Component, ISupportInitialize
    {
        public string Name { get; set; }
        public bool AutoHeight { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class RepositoryItemButtonEdit : RepositoryItem
    {
        public List<EditorButton> Buttons { get; } = new List<EditorButton>();
    }

    // Items are read each time the list opens, so items added after construction show up.
    public class RepositoryItemComboBox : RepositoryItemButtonEdit
    {
        public List<object> Items { get; } = new List<object>();
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
    }

    public class RepositoryItemImageEdit : RepositoryItemButtonEdit { }

    public class RepositoryItemCheckEdit : RepositoryItem { }
}

namespace DevExpress.XtraEditors.DXErrorProvider
{
    public class DXErrorProvider : Component { }
}

namespace DevExpress.XtraEditors
{
    using DevExpress.Utils;
    using DevExpress.XtraEditors.Repository;

    public class XtraForm : Form
    {
        public XtraForm() { Appearance = new AppearanceObject(this); }
        public AppearanceObject Appearance { get; private set; }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            DevExpress.LookAndFeel.UserLookAndFeel.Default.Apply(this);
        }
    }

    public class TextEditProperties : ISupportInitialize
    {
        readonly TextBox owner;
        public TextEditProperties(TextBox owner) { this.owner = owner; }
        public char PasswordChar { get { return owner.PasswordChar; } set { owner.PasswordChar = value; } }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class TextEdit : TextBox
    {
        public TextEdit() { Properties = new TextEditProperties(this); }
        public TextEditProperties Properties { get; private set; }
        public object EditValue { get { return Text; } set { Text = value == null ? "" : value.ToString(); } }
    }

    public class ComboBoxEdit : ComboBox
    {
        public ComboBoxEdit() { Properties = new RepositoryItemComboBox(); }
        public RepositoryItemComboBox Properties { get; private set; }

        // The list takes Properties.Items when the code sets Text and when it opens.
        public override string Text { get { return base.Text; } set { Esitle(); base.Text = value; } }

        protected override void OnDropDown(EventArgs e)
        {
            Esitle();
            base.OnDropDown(e);
        }

        void Esitle()
        {
            if (Properties == null || Items.Cast<object>().SequenceEqual(Properties.Items)) return;
            string text = base.Text;
            Items.Clear();
            Items.AddRange(Properties.Items.ToArray());
            base.Text = text;
        }
    }

    public class CheckEditProperties : ISupportInitialize
    {
        readonly CheckBox owner;
        public CheckEditProperties(CheckBox owner) { this.owner = owner; }
        public string Caption { get { return owner.Text; } set { owner.Text = value; } }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class CheckEdit : CheckBox
    {
        public CheckEdit() { Properties = new CheckEditProperties(this); }
        public CheckEditProperties Properties { get; private set; }
    }

    public class LabelControl : Label
    {
        public LabelControl() { AutoSize = true; }
    }

    public class SimpleButton : Button { }

    public class GroupControl : GroupBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class PanelControl : Panel, ISupportInitialize
    {
        public PanelControl() { Appearance = new AppearanceObject(this); BorderStyle = BorderStyle.FixedSingle; }
        public AppearanceObject Appearance { get; private set; }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            DevExpress.LookAndFeel.UserLookAndFeel.Default.Apply(e.Control);
        }
        public void BeginInit() { }
        public void EndInit() { }
    }

    // Horizontal = false puts Panel1 above Panel2; SplitterPosition is Panel1's size.
    public class SplitContainerControl : SplitContainer, ISupportInitialize
    {
        public SplitContainerControl() { FixedPanel = FixedPanel.Panel1; }
        public bool Horizontal
        {
            get { return Orientation == Orientation.Vertical; }
            set { Orientation = value ? Orientation.Vertical : Orientation.Horizontal; }
        }
        public int SplitterPosition
        {
            get { return SplitterDistance; }
            set { try { SplitterDistance = value; } catch (InvalidOperationException) { } catch (ArgumentOutOfRangeException) { } }
        }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}

namespace DevExpress.XtraBars
{
    using DevExpress.XtraEditors.Repository;

    public enum BarItemVisibility { Always, Never }

    /// <summary>
    /// These arguments carry no item or link in this stub, unlike DevExpress, where they name the
    /// bar item that was clicked.
    /// </summary>
    public class ItemClickEventArgs : EventArgs { }

    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);

    public class BarItem : Component
    {
        public string Caption { get; set; }
        public int Id { get; set; }
        public string Name { get; set; }
        public BarItemVisibility Visibility { get; set; }
        public event ItemClickEventHandler ItemClick;

        internal void RaiseItemClick() { ItemClick?.Invoke(this, new ItemClickEventArgs()); }
    }

    public class BarButtonItem : BarItem
    {
        public Image LargeGlyph { get; set; }
        public Image LargeGlyphDisabled { get; set; }
        public int LargeWidth { get; set; }
        public int SmallWithoutTextWidth { get; set; }
        public int SmallWithTextWidth { get; set; }
        public DevExpress.XtraBars.Ribbon.RibbonItemStyles RibbonStyle { get; set; }
    }

    public class BarEditItem : BarItem
    {
        public RepositoryItem Edit { get; set; }
        public int Width { get; set; }
        public object EditValue { get; set; }
        /// <summary>
        /// Setting EditValue from code neither raises this event nor changes the combo on screen in
        /// this stub. Only a choice committed in the combo goes through SetEditValue. DevExpress
        /// raises EditValueChanged whenever the value changes.
        /// </summary>
        public event EventHandler EditValueChanged;

        internal void SetEditValue(object value)
        {
            EditValue = value;
            EditValueChanged?.Invoke(this, EventArgs.Empty);
        }
    }
}

namespace DevExpress.XtraBars.Ribbon
{
    using DevExpress.XtraBars;
    using DevExpress.XtraEditors.Repository;

    public enum RibbonItemStyles { Large }

    public enum RibbonQuickAccessToolbarLocation { Above }

    public class RibbonForm : DevExpress.XtraEditors.XtraForm
    {
        public RibbonControl Ribbon { get; set; }
        public RibbonStatusBar StatusBar { get; set; }
    }

    public class RibbonExpandCollapseItem : BarItem { }

    public class RibbonPageGroup : Component
    {
        public string Name { get; set; }
        public string Text { get; set; }
        public bool Visible { get; set; } = true;
        public List<BarItem> ItemLinks { get; } = new List<BarItem>();
    }

    public class RibbonPage : Component
    {
        public string Name { get; set; }
        public string Text { get; set; }
        public List<RibbonPageGroup> Groups { get; } = new List<RibbonPageGroup>();
    }

    // Docks at the top and shows the visible groups of its pages, each as a captioned box of
    // buttons (ItemClick) and combos (BarEditItem.EditValueChanged).
    public class RibbonControl : FlowLayoutPanel, ISupportInitialize
    {
        public RibbonControl()
        {
            ExpandCollapseItem = new RibbonExpandCollapseItem();
            Dock = DockStyle.Top;
        }
        public RibbonExpandCollapseItem ExpandCollapseItem { get; private set; }
        public List<BarItem> Items { get; } = new List<BarItem>();
        public List<RibbonPage> Pages { get; } = new List<RibbonPage>();
        public List<RepositoryItem> RepositoryItems { get; } = new List<RepositoryItem>();
        public int MaxItemId { get; set; }
        public RibbonStatusBar StatusBar { get; set; }
        public RibbonQuickAccessToolbarLocation ToolbarLocation { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>
        /// The ribbon is built only once, when the control is created, so pages, groups or items
        /// added or hidden afterwards never show. The visible groups of every page also sit in one
        /// row rather than on separate page tabs as in DevExpress.
        /// </summary>
        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            foreach (RibbonPageGroup group in Pages.SelectMany(p => p.Groups).Where(g => g.Visible))
            {
                GroupBox box = new GroupBox { Text = group.Text, Height = Height - 10 };
                FlowLayoutPanel strip = new FlowLayoutPanel { Location = new Point(3, 16), AutoSize = true, WrapContents = false };
                foreach (BarItem item in group.ItemLinks.Where(i => i.Visibility != BarItemVisibility.Never))
                {
                    strip.Controls.Add(ItemControl(item));
                }
                box.Controls.Add(strip);
                box.Width = strip.PreferredSize.Width + 6;
                Controls.Add(box);
            }
        }

        static Control ItemControl(BarItem item)
        {
            BarEditItem edit = item as BarEditItem;
            if (edit != null)
            {
                ComboBox combo = new ComboBox { Name = item.Name, Width = edit.Width, DropDownStyle = ComboBoxStyle.DropDownList };
                RepositoryItemComboBox list = edit.Edit as RepositoryItemComboBox;
                EventHandler fill = (s, e) => { if (list != null && combo.Items.Count != list.Items.Count) { combo.Items.Clear(); combo.Items.AddRange(list.Items.ToArray()); } };
                combo.Enter += fill;
                combo.DropDown += fill;
                combo.SelectionChangeCommitted += (s, e) => edit.SetEditValue(combo.SelectedItem);
                return new Panel { Controls = { combo, new Label { Text = item.Caption, Top = 28, AutoSize = true } }, Width = edit.Width + 4, Height = 50 };
            }
            BarButtonItem button = (BarButtonItem)item;
            Button b = new Button
            {
                Name = item.Name, Text = item.Caption, Image = button.LargeGlyph, TextImageRelation = TextImageRelation.ImageAboveText,
                Size = new Size(80, 70), FlatStyle = FlatStyle.Flat
            };
            b.Click += (s, e) => item.RaiseItemClick();
            return b;
        }
    }

    public class RibbonStatusBar : Panel
    {
        public RibbonStatusBar() { Dock = DockStyle.Bottom; }
        public RibbonControl Ribbon { get; set; }
    }
}

namespace DevExpress.XtraNavBar
{
    public enum NavBarViewKind { NavigationPane }

    public class NavBarLinkEventArgs : EventArgs { }

    public delegate void NavBarLinkEventHandler(object sender, NavBarLinkEventArgs e);

    public class NavBarItem : Component
    {
        public string Caption { get; set; }
        public string Name { get; set; }
        public event NavBarLinkEventHandler LinkClicked;

        internal void RaiseLinkClicked() { LinkClicked?.Invoke(this, new NavBarLinkEventArgs()); }
    }

    public class NavBarItemLink
    {
        public NavBarItemLink(NavBarItem item) { Item = item; }
        public NavBarItem Item { get; private set; }
    }

    public class NavBarGroup : Component
    {
        public string Caption { get; set; }
        public string Name { get; set; }
        public bool Expanded { get; set; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public List<NavBarItemLink> ItemLinks { get; } = new List<NavBarItemLink>();
    }

    public class NavPaneOptions
    {
        public int ExpandedWidth { get; set; }
    }

    // A column of group captions, each followed by its links; a caption click folds its group,
    // a link click raises LinkClicked of the link's item.
    public class NavBarControl : Panel, ISupportInitialize
    {
        public NavBarControl() { AutoScroll = true; BorderStyle = BorderStyle.FixedSingle; }
        public NavBarGroup ActiveGroup { get; set; }
        public List<NavBarGroup> Groups { get; } = new List<NavBarGroup>();
        public List<NavBarItem> Items { get; } = new List<NavBarItem>();
        public NavPaneOptions OptionsNavPane { get; } = new NavPaneOptions();
        public NavBarViewKind PaintStyleKind { get; set; }
        public object View { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>
        /// The pane is built only once, on creation, so groups, links or ActiveGroup changes made
        /// afterwards are not shown.
        /// </summary>
        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            FlowLayoutPanel column = new FlowLayoutPanel { FlowDirection = FlowDirection.TopDown, WrapContents = false, AutoSize = true, Dock = DockStyle.Top };
            foreach (NavBarGroup group in Groups)
            {
                Label caption = new Label { Text = group.Caption, AutoSize = false, Width = Width - 25, Height = 24, TextAlign = ContentAlignment.MiddleLeft, BackColor = SystemColors.ControlDark };
                if (group.Appearance.Font != null) caption.Font = group.Appearance.Font;
                column.Controls.Add(caption);
                List<LinkLabel> links = new List<LinkLabel>();
                foreach (NavBarItemLink link in group.ItemLinks)
                {
                    LinkLabel label = new LinkLabel { Name = link.Item.Name, Text = link.Item.Caption, AutoSize = true, Margin = new Padding(15, 3, 3, 3) };
                    label.Visible = group.Expanded || group == ActiveGroup;
                    label.LinkClicked += (s, e) => link.Item.RaiseLinkClicked();
                    links.Add(label);
                    column.Controls.Add(label);
                }
                caption.Click += (s, e) => links.ForEach(l => l.Visible = !l.Visible);
            }
            Controls.Add(column);
        }
    }
}

namespace DevExpress.XtraNavBar.ViewInfo
{
    public class StandardSkinNavigationPaneViewInfoRegistrator
    {
        /// <summary>
        /// The skin name is ignored and nothing is registered in this stub.
        /// </summary>
        public StandardSkinNavigationPaneViewInfoRegistrator(string skinName) { }
    }
}

namespace DevExpress.XtraTab
{
    public class XtraTabPage : TabPage { }

    public class XtraTabControl : TabControl, ISupportInitialize
    {
        public XtraTabPage SelectedTabPage
        {
            get { return SelectedTab as XtraTabPage; }
            set { if (TabPages.Contains(value)) SelectedTab = value; else first = value; }
        }
        XtraTabPage first;

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control == first) SelectedTab = first;
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraGrid.Repository
{
    public class GridRepositoryItems : List<DevExpress.XtraEditors.Repository.RepositoryItem> { }
}

namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
    }

    public class OptionsColumnFilter
    {
        public bool AllowAutoFilter { get; set; } = true;
        public bool AllowFilter { get; set; } = true;
    }

    public class GridColumn : Component
    {
        public string Caption { get; set; }
        public string FieldName { get; set; }
        public string Name { get; set; }
        public bool Visible { get; set; }
        public int VisibleIndex { get; set; } = -1;
        public int Width { get; set; } = 75;
        public DevExpress.XtraEditors.Repository.RepositoryItem ColumnEdit { get; set; }
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public OptionsColumnFilter OptionsFilter { get; } = new OptionsColumnFilter();
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public class BaseView : Component { }
}

namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
    public class GridHitInfo { }
}

namespace DevExpress.XtraGrid.Views.Layout
{
    public class LayoutView : DevExpress.XtraGrid.Views.Base.BaseView { }
}

namespace DevExpress.XtraGrid.Views.Grid
{
    using DevExpress.XtraGrid.Columns;

    public class GridOptionsSelection
    {
        public bool MultiSelect { get; set; }
    }

    // Row handle = row index in the shown (sorted) order of the bound data.
    public class GridView : DevExpress.XtraGrid.Views.Base.BaseView, ISupportInitialize
    {
        public string Name { get; set; }
        public GridControl GridControl { get; set; }
        public List<GridColumn> Columns { get; } = new List<GridColumn>();
        public Rectangle CustomizationFormBounds { get; set; }
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public void BeginInit() { }
        public void EndInit() { }

        DataView Rows { get { return GridControl == null ? null : GridControl.Rows; } }

        public int DataRowCount { get { return Rows == null ? 0 : Rows.Count; } }

        public object GetRowCellValue(int rowHandle, string fieldName)
        {
            // A row handle or field name that names nothing throws here, because the DataView
            // indexer is used directly. A grid with no data source fails too. DevExpress returns
            // null for a row handle that is not valid.
            return Rows[rowHandle][fieldName];
        }

        public object GetRowCellValue(int rowHandle, GridColumn column)
        {
            return GetRowCellValue(rowHandle, column.FieldName);
        }

        public int[] GetSelectedRows()
        {
            return GridControl.Table.SelectedCells.Cast<DataGridViewCell>().Select(c => c.RowIndex).Distinct().OrderBy(i => i).ToArray();
        }
    }
}

namespace DevExpress.XtraGrid
{
    using DevExpress.XtraEditors.Repository;
    using DevExpress.XtraGrid.Columns;
    using DevExpress.XtraGrid.Views.Grid;

    // A check cell of a text column ("True"/"false"): its value is the text read as a bool, which
    // Mono's check box paints from.
    class CheckCell : DataGridViewCheckBoxCell
    {
        protected override object GetValue(int rowIndex)
        {
            bool tick;
            return bool.TryParse(Convert.ToString(base.GetValue(rowIndex)), out tick) && tick;
        }
    }

    // A DataGridView that shows the bound table through the main view's columns; a view with no
    // columns gets one per data column. A check column's tick writes True/False back to the row.
    public class GridControl : Control, ISupportInitialize
    {
        internal readonly DataGridView Table = new DataGridView
        {
            Dock = DockStyle.Fill, AutoGenerateColumns = false, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
            SelectionMode = DataGridViewSelectionMode.FullRowSelect, RowHeadersWidth = 25, BackgroundColor = SystemColors.Window
        };
        object dataSource;

        public GridControl()
        {
            Controls.Add(Table);
            Table.CellClick += (s, e) => OnClick(EventArgs.Empty);
            Table.CellContentClick += Table_CellContentClick;
        }

        public GridView MainView { get; set; }
        public List<DevExpress.XtraGrid.Views.Base.BaseView> ViewCollection { get; } = new List<DevExpress.XtraGrid.Views.Base.BaseView>();
        public List<RepositoryItem> RepositoryItems { get; } = new List<RepositoryItem>();
        public void BeginInit() { }
        public void EndInit() { }

        internal DataView Rows { get; private set; }

        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                DataSet set = value as DataSet;
                DataTable table = set != null ? (set.Tables.Count > 0 ? set.Tables[0] : null) : value as DataTable;
                Rows = table != null ? table.DefaultView : value as DataView;
                if (Rows != null && MainView.Columns.Count == 0)
                {
                    foreach (DataColumn c in Rows.Table.Columns)
                    {
                        MainView.Columns.Add(new GridColumn { Caption = c.ColumnName, FieldName = c.ColumnName, Name = "col" + c.ColumnName, Visible = true, VisibleIndex = c.Ordinal });
                    }
                }
                Table.Columns.Clear();
                Table.MultiSelect = MainView.OptionsSelection.MultiSelect;
                // Only Visible decides whether a column shows here, and columns are ordered by
                // VisibleIndex, so a visible column left at -1 comes first. DevExpress hides a
                // column whose VisibleIndex is negative.
                foreach (GridColumn c in MainView.Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex))
                {
                    DataGridViewColumn column = c.ColumnEdit is RepositoryItemCheckEdit ? (DataGridViewColumn)new DataGridViewCheckBoxColumn { CellTemplate = new CheckCell() } : new DataGridViewTextBoxColumn();
                    column.DataPropertyName = c.FieldName;
                    column.HeaderText = c.Caption;
                    column.Name = c.Name;
                    column.Width = c.Width;
                    // Every cell is read-only in this stub whatever OptionsColumn.AllowEdit says.
                    // Check columns change only through the click handler below. DevExpress lets
                    // the user edit any column whose AllowEdit is true.
                    column.ReadOnly = true;
                    column.Tag = c;
                    Table.Columns.Add(column);
                }
                Table.DataSource = Rows;
            }
        }

        void Table_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            GridColumn c = e.ColumnIndex < 0 ? null : Table.Columns[e.ColumnIndex].Tag as GridColumn;
            if (e.RowIndex < 0 || c == null || !(c.ColumnEdit is RepositoryItemCheckEdit) || !c.OptionsColumn.AllowEdit) return;
            bool tick;
            bool.TryParse(Convert.ToString(Rows[e.RowIndex][c.FieldName]), out tick);
            Rows[e.RowIndex].Row[c.FieldName] = (!tick).ToString();
            Table.InvalidateCell(e.ColumnIndex, e.RowIndex);
        }

        protected override void OnContextMenuStripChanged(EventArgs e)
        {
            base.OnContextMenuStripChanged(e);
            Table.ContextMenuStrip = ContextMenuStrip;
        }
    }
}
