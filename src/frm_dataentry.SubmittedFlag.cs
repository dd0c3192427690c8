/*
 * Runs the Get_submitted_flag stored procedure for one file id on the form's shared connection and
 * turns its first returned value into a bool. The connection is opened only if closed, and is
 * closed again before returning.
 */
using System.Data;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Service_Order_DRATAVIO
{
    public partial class frm_dataentry : System.Windows.Forms.Form
    {
        private System.Data.SqlClient.SqlConnection conn;

        // *************************************************************
        // this function is to check if a record in process_file table has SUBMITTED_FLAG checked
        private object get_submitted_flag(int file_id)
        {
            System.Data.SqlClient.SqlDataReader rdr;
            // output flag
            bool rtn = false;
            System.Data.SqlClient.SqlCommand cmd;
            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();
            cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandText = "Get_submitted_flag";
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Connection = conn;
            cmd.Parameters.AddWithValue("file_id", file_id);
            rdr = null;
            // CloseConnection makes rdr.Close() close conn too, so the later state check usually
            // finds it already closed.
            rdr = cmd.ExecuteReader(CommandBehavior.CloseConnection);
            if (rdr.Read())
            {
                if (!Information.IsDBNull(rdr[0]))
                {
                    // Any non-null value with non-empty text, such as "X", yields true; no row,
                    // DBNull or "" leaves false.
                    if (Operators.CompareString(rdr[0].ToString(), "", false) != 0)
                        rtn = true;
                }
            }

            rdr.Close();
            if (conn.State == System.Data.ConnectionState.Open)
                conn.Close();

            // The bool is returned boxed as object.
            return rtn;
        }
    }
}
