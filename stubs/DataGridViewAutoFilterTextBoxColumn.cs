// Stand-in for DataGridViewAutoFilter.DataGridViewAutoFilterTextBoxColumn of the grid-filter library
// the program was written on (not in this repository): a text column whose header is a
// DataGridViewAutoFilterColumnHeaderCell; the header cell does the sorting itself.
namespace DataGridViewAutoFilter
{
    using System.Windows.Forms;

    public class DataGridViewAutoFilterTextBoxColumn : DataGridViewTextBoxColumn
    {
        public DataGridViewAutoFilterTextBoxColumn()
        {
            HeaderCell = new DataGridViewAutoFilterColumnHeaderCell();
            SortMode = DataGridViewColumnSortMode.Programmatic;
        }
    }
}
