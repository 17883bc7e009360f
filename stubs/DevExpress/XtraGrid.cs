// Stand-in for DevExpress.XtraGrid: the grid is a plain WinForms DataGridView; a detail level shows the related rows of the current master row.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid
{
    public class GridLevelNode
    {
        public GridLevelNode(string relationName, BaseView levelTemplate) { RelationName = relationName; LevelTemplate = levelTemplate; }
        public string RelationName { get; }
        public BaseView LevelTemplate { get; }
    }

    public class GridLevelNodeCollection : List<GridLevelNode>
    {
        public GridLevelNode Add(string relationName, BaseView levelTemplate)
        {
            var n = new GridLevelNode(relationName, levelTemplate);
            Add(n);
            return n;
        }
    }

    public class GridLevelTree
    {
        public GridLevelNodeCollection Nodes { get; } = new GridLevelNodeCollection();
    }

    public class GridControl : DataGridView
    {
        public GridControl() { AllowUserToAddRows = false; }
        public BaseView MainView { get; set; }
        public List<BaseView> ViewCollection { get; } = new List<BaseView>();
        public GridLevelTree LevelTree { get; } = new GridLevelTree();

        protected override void OnDataSourceChanged(EventArgs e)
        {
            base.OnDataSourceChanged(e);
            // Each detail view follows the relation from this grid's current row.
            foreach (var n in LevelTree.Nodes)
            {
                var detay = n.LevelTemplate.GridControl;
                detay.DataSource = null;
                detay.DataMember = DataSource == null ? "" : n.RelationName;
                detay.DataSource = DataSource;
            }
        }
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public class BaseView : Component
    {
        public BaseView(GridControl grid) { GridControl = grid; }
        public GridControl GridControl { get; }
    }
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridView : BaseView
    {
        public GridView(GridControl grid) : base(grid) { }

        /// <summary>Writes the value straight into the data row shown at rowHandle.</summary>
        public void SetRowCellValue(int rowHandle, string fieldName, object value)
        {
            // rowHandle is used as the DataGridView row index, and the bound row must be a
            // DataRowView or the cast throws. The real GridView uses its own row handles and
            // accepts other list sources.
            var satir = (DataRowView)GridControl.Rows[rowHandle].DataBoundItem;
            satir.Row[fieldName] = value ?? DBNull.Value;
        }
    }
}
