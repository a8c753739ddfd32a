/*
 * Queries an address table over OLE DB for rows matching three LIKE patterns and returns them to
 * COM callers as an array of per-row object arrays. GetData opens a connection on each call and
 * closes it in a finally block, wrapping open and query failures in ApplicationException.
 * ConvertArrayDataToDS loads that same array shape into a typed dataset table.
 */
using System;
using System.Collections;
using System.Data.OleDb;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace GetAddress
{
	/// <summary>
	/// Keep these three GUIDs identical to the ClassId, InterfaceId and EventsId constants below.
	/// </summary>
	[ComClass("AEEF1205-44F4-4210-B8B5-BEEF6C9BB313", "D67C5338-5882-4917-95CB-2A0FF48CBE19", "40ECE3F8-40B3-403C-8C69-C9104FCA024F")]
	[ClassInterface(ClassInterfaceType.None), Guid("AEEF1205-44F4-4210-B8B5-BEEF6C9BB313")]
	public class ComClass1 : ComClass1._ComClass1
	{
		public const string ClassId = "AEEF1205-44F4-4210-B8B5-BEEF6C9BB313";
		public const string InterfaceId = "D67C5338-5882-4917-95CB-2A0FF48CBE19";
		public const string EventsId = "40ECE3F8-40B3-403C-8C69-C9104FCA024F";

		[Guid("D67C5338-5882-4917-95CB-2A0FF48CBE19")]
		public interface _ComClass1
		{
			[DispId(1)]
			object[] GetData(string connStr, string pStreet, string pArea, string pNomos);
		}

		public ComClass1()
		{
		}

		public object[] GetData(string connStr, string pStreet, string pArea, string pNomos)
		{
			OleDbConnection oleDbConnection = new OleDbConnection(connStr);
			try
			{
				oleDbConnection.Open();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Exception ex2 = ex;
				throw new ApplicationException("Invalid connection string or access denied", ex2);
			}
			try
			{
				try
				{
					// OLE DB binds ? placeholders by position, so the three Add calls must stay in
					// street, area, nomos order. Callers supply their own wildcards, such as
					// "Main%".
					string cmdText = "select * from Torlafen_eltaaddress where Street like ? and area like ? and nomos like ?";
					OleDbCommand oleDbCommand = new OleDbCommand(cmdText, oleDbConnection);
					oleDbCommand.Parameters.Add("@street", (object)pStreet);
					oleDbCommand.Parameters.Add("@area", (object)pArea);
					oleDbCommand.Parameters.Add("@nomos", (object)pNomos);
					OleDbDataReader dataReader = oleDbCommand.ExecuteReader();
					// The first row is read here, so the do-while loop processes it before
					// advancing. No rows returns null, not an empty array.
					bool flag = dataReader.HasRows && dataReader.Read();
					if (flag)
					{
						ArrayList arrayList = new ArrayList();
						do
						{
							object[] array = new object[dataReader.FieldCount];
							int lastIndex = checked(dataReader.FieldCount - 1);
							for (int i = 0; i <= lastIndex; i = checked(i + 1))
							{
								// Null columns come back as DBNull.Value rather than null.
								array[i] = RuntimeHelpers.GetObjectValue(dataReader.GetValue(i));
							}
							arrayList.Add(array);
						}
						while (dataReader.Read());
						return arrayList.ToArray();
					}
					return null;
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					Exception ex2 = ex;
					throw new ApplicationException("Cannot fetch data", ex2);
				}
			}
			finally
			{
				// Runs after both the return and the throw, so the connection is released on
				// either path.
				oleDbConnection.Close();
			}
		}

		/// <summary>
		/// Each element must be an object[] whose values line up with the Torlafen_eltaaddress columns
		/// in order. A null argument throws.
		/// </summary>
		public static EltaDS ConvertArrayDataToDS(object[] objArr)
		{
			EltaDS eltaDS = new EltaDS();
			object[] array;
			object[] array2 = objArr;
			// Each element is cast to object[]. Any other element type throws
			// InvalidCastException.
			for (int i = 0; i < array2.Length; i = checked(i + 1))
			{
				array = (object[])array2[i];
				eltaDS.Torlafen_eltaaddress.Rows.Add(array);
			}
			return eltaDS;
		}
	}
}
