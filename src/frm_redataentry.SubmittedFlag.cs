/*
 * Asks a stored procedure whether a file id has a submitted flag, returning true only when the
 * first row's first column is neither null nor empty.
 */
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Data;
using Microsoft.VisualBasic;
namespace Service_Order_DRATAVIO
{
	public partial class frm_redataentry : System.Windows.Forms.Form
	{
		object get_submitted_flag(int file_id)
		{
			SqlDataReader rdr;
			bool ret = false;
			if (conn.State == ConnectionState.Closed)
				conn.Open();
			var _cmd = new SqlCommand();
			_cmd.CommandText = "Get_submitted_flag";
			_cmd.CommandType = CommandType.StoredProcedure;
			_cmd.Connection = this.conn;
			_cmd.Parameters.AddWithValue("@file_id", file_id);
			rdr = null;
			// CloseConnection closes the connection when the reader closes.
			rdr = _cmd.ExecuteReader(CommandBehavior.CloseConnection);
			if (rdr.Read())
			{
				if (!Information.IsDBNull(rdr[0]))
				{
					// An empty string counts as not submitted.
					if ((rdr[0].ToString() ?? "") != "")
						ret = true;
				}
			}
			rdr.Close();
			if (this.conn.State == ConnectionState.Open)
				this.conn.Close();
			return ret;
		}
	}
}
