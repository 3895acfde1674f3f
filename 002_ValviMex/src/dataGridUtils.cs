/*
 * Sets up a WinForms DataGridView as a read-only list. Rows are selected whole, row headers are
 * hidden and alternate rows are Aquamarine. Scrolling is none or vertical only, and the font takes
 * the given size. Any existing rows and columns are removed, so the caller must add its own
 * columns afterwards.
 */
using EvroRio;
using System;
using System.Windows.Forms;
using System.Reflection;
using System.Drawing;

namespace ValviMex
{
    public sealed class dataGridUtils
    {
        public static void initReadOnlyDataViewGrid(DataGridView pGrd, bool pscroll = false, int pFontSize = 10)
        {
            try
            {
                if (pGrd is null)
                {
                    throw new System.ArgumentNullException(nameof(pGrd));
                }

                pGrd.ReadOnly = true;
                pGrd.AutoGenerateColumns = false;
                pGrd.AllowUserToAddRows = false;
                pGrd.AllowUserToDeleteRows = false;
                pGrd.AllowUserToOrderColumns = true;
                pGrd.AllowUserToResizeColumns = true;
                pGrd.AllowUserToResizeRows = true;
                pGrd.SelectionMode = DataGridViewSelectionMode.FullRowSelect;

                pGrd.RowHeadersVisible = false;
                pGrd.BorderStyle = BorderStyle.Fixed3D;
                pGrd.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised;

                pGrd.AlternatingRowsDefaultCellStyle.BackColor = Color.Aquamarine;
                if (pscroll == false)
                {
                    pGrd.ScrollBars = ScrollBars.None;
                }
                else
                {

                    pGrd.ScrollBars = ScrollBars.Vertical;
                }

                // Earlier content is dropped. Because AutoGenerateColumns is off, binding data
                // later shows nothing until the caller defines columns again.
                pGrd.Rows.Clear();
                pGrd.Columns.Clear();


                // The grid's current font family is kept and only the size changes; pFontSize 10
                // gives a 10-point regular font for cells, rows and row headers.
                var ft = new Font(pGrd.DefaultCellStyle.Font.FontFamily, pFontSize, FontStyle.Regular);
                pGrd.DefaultCellStyle.Font = ft;
                pGrd.RowHeadersDefaultCellStyle.Font = ft;
                pGrd.RowsDefaultCellStyle.Font = ft;
            }
            catch (Exception ex)
            {
                // Any failure, a null grid included, goes to ValrilinMsg.MsgFatal with this
                // method's name instead of reaching the caller, so the grid may be left partly set
                // up.
                ValrilinMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()?.Name);
            }
        }
    }
}
