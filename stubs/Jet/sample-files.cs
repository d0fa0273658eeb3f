// The sample-data scripts' writers (make-sample-data.sh, make-sample-data-more.sh compile this beside
// their own part): a statement run on a host database (SQLite file) and an .xls sheet written with NPOI.
using Mono.Data.Sqlite;
using NPOI.HSSF.UserModel;

static partial class Sample {
static void Db(string file, string sql) {
    using (var c = new SqliteConnection("Data Source=" + file)) {
        c.Open();
        var cmd = c.CreateCommand(); cmd.CommandText = sql; cmd.ExecuteNonQuery();
    }
}
static void Xls(string file, string sheet, object[][] rows) {
    var book = new HSSFWorkbook();
    var s = book.CreateSheet(sheet);
    var date = book.CreateCellStyle(); date.DataFormat = book.CreateDataFormat().GetFormat("dd.mm.yyyy");
    for (int r = 0; r < rows.Length; r++) {
        var row = s.CreateRow(r);
        for (int c = 0; c < rows[r].Length; c++) {
            var v = rows[r][c];
            if (v == null) continue;
            var cell = row.CreateCell(c);
            if (v is string) cell.SetCellValue((string)v);
            else if (v is System.DateTime) { cell.SetCellValue((System.DateTime)v); cell.CellStyle = date; }
            else cell.SetCellValue(System.Convert.ToDouble(v));
        }
    }
    using (var f = System.IO.File.Create(file)) book.Write(f);
}
}
