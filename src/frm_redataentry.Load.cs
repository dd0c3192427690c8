using System;
using System.Data;
using System.Data.SqlClient;
using Microsoft.VisualBasic.CompilerServices;

namespace Service_Order_DRATAVIO
{
    public partial class frm_redataentry
    {
        /// <summary>
        /// Opens the screen on the first file assigned to the current user. conn serves the file
        /// and record queries, conn1 the drop-down lists (which fill while a reader is open on conn).
        /// </summary>
        private void frm_redataentry_Load(object sender, EventArgs e)
        {
            conn = new SqlConnection(commonUser.Common.conn);
            conn1 = new SqlConnection(commonUser.Common.conn);
            im_location = "\\\\files.example\\NCFiles\\";
            getfiledetail(Conversions.ToInteger(getfirst_fileid(0)));
        }

        /// <summary>
        /// Returns the next file id assigned to the current user, or 0 if there is none.
        /// </summary>
        public object getnext_fileid(int file_id)
        {
            SqlDataReader sqldr;
            int fileid;

            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            sqldr = null;

            cmd = new SqlCommand("SO_FrmReDataentry_NextFileid", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            if (sqldr.Read())
                fileid = Conversions.ToInteger(sqldr[0].ToString());
            else
                fileid = 0;
            sqldr.Close();

            return fileid;
        }

        /// <summary>
        /// Returns the last file id assigned to the current user, or 0 if there is none.
        /// </summary>
        public object getlast_fileid(int file_id)
        {
            SqlDataReader sqldr;
            int fileid;

            if (conn.State == System.Data.ConnectionState.Closed)
                conn.Open();

            sqldr = null;

            cmd = new SqlCommand("SO_FrmReDataentry_LastFileid", conn);
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.AddWithValue("@fileid", file_id);
            cmd.Parameters.AddWithValue("@assignedto", commonUser.Common.uID);
            sqldr = cmd.ExecuteReader(CommandBehavior.CloseConnection);

            if (sqldr.Read())
                fileid = Conversions.ToInteger(sqldr[0].ToString());
            else
                fileid = 0;
            sqldr.Close();

            return fileid;
        }
    }
}
