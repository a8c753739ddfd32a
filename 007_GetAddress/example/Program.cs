// Example for GetAddress: ComClass1.GetData against the SQL Server on this machine (the stand-in),
// printing the matching Torlafen_eltaaddress rows.
// Usage: mono GetAddressExample.exe [port=1433] [database=CitizenServ] [street=%] [area=%] [nomos=%]
using System;

class Program
{
    static void Main(string[] args)
    {
        string Arg(int i, string def) { return args.Length > i ? args[i] : def; }
        string connStr = "Provider=SQLOLEDB;Data Source=127.0.0.1," + Arg(0, "1433") + ";Initial Catalog=" + Arg(1, "CitizenServ") + ";User ID=sa;Password=sa;";
        object[] rows = new GetAddress.ComClass1().GetData(connStr, Arg(2, "%"), Arg(3, "%"), Arg(4, "%"));
        if (rows == null) { Console.WriteLine("No matching address."); return; }
        foreach (object[] row in rows)
            Console.WriteLine(string.Join(" | ", row));
    }
}
