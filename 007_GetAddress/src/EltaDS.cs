using System.Data;

namespace GetAddress
{
    /// <summary>The DataSet ConvertArrayDataToDS fills: the table Torlafen_eltaaddress with its columns in order.</summary>
    public class EltaDS : DataSet
    {
        public DataTable Torlafen_eltaaddress { get; } = new DataTable("Torlafen_eltaaddress");

        public EltaDS()
        {
            DataSetName = "EltaDS";
            foreach (string column in new[] { "street", "no", "zip", "area", "nomos", "perif" })
                Torlafen_eltaaddress.Columns.Add(column, typeof(string));
            Tables.Add(Torlafen_eltaaddress);
        }
    }
}
