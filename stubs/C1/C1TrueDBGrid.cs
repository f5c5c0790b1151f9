// Stand-in for ComponentOne's C1.Win.C1TrueDBGrid (not the real control): a read-only
// DataGridView that shows the rows of its DataSource; Splits(0).DisplayColumns(i).Visible hides
// column i. Print, preview and style settings are only held.
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace C1.Win.C1TrueDBGrid
{
    public enum VisualStyle
    {
        Office2007Blue
    }

    public class C1TrueDBGrid : DataGridView
    {
        public C1TrueDBGrid()
        {
            ReadOnly = true;
            AllowUserToAddRows = false;
            Images = new List<Image>();
            PreviewInfo = new PreviewInfo();
            PrintInfo = new PrintInfo();
            Splits = new SplitCollection(this);
        }

        /// <summary>
        /// Caption is only stored in this stub and never drawn, unlike C1TrueDBGrid, which shows it
        /// in a caption bar above the grid.
        /// </summary>
        public string Caption { get; set; }
        public string GroupByCaption { get; set; }
        public string PropBag { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public List<Image> Images { get; private set; }
        public PreviewInfo PreviewInfo { get; private set; }
        public PrintInfo PrintInfo { get; private set; }
        public SplitCollection Splits { get; private set; }
    }

    public class PreviewInfo
    {
        public Point Location { get; set; }
        public Size Size { get; set; }
        public double ZoomFactor { get; set; }
    }

    public class PrintInfo
    {
        public PageSettings PageSettings { get; set; }
    }

    public class SplitCollection
    {
        private readonly Split split;

        internal SplitCollection(DataGridView grid)
        {
            split = new Split(grid);
        }

        /// <summary>The grid has one split.</summary>
        public Split this[int index]
        {
            get { return split; }
        }
    }

    public class Split
    {
        internal Split(DataGridView grid)
        {
            DisplayColumns = new DisplayColumnCollection(grid);
        }

        public DisplayColumnCollection DisplayColumns { get; private set; }
    }

    public class DisplayColumnCollection
    {
        private readonly DataGridView grid;

        internal DisplayColumnCollection(DataGridView grid)
        {
            this.grid = grid;
        }

        public DisplayColumn this[int index]
        {
            get { return new DisplayColumn(grid.Columns[index]); }
        }
    }

    public class DisplayColumn
    {
        private readonly DataGridViewColumn columna;

        internal DisplayColumn(DataGridViewColumn columna)
        {
            this.columna = columna;
        }

        public bool Visible
        {
            get { return columna.Visible; }
            set { columna.Visible = value; }
        }
    }
}
