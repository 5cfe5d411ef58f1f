using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using FlexGridX;

namespace FlexGridXExample
{
    /// <summary>
    /// A grid over a small table with undo/redo on: drag a column header onto another to move it,
    /// "Add 2 columns" inserts two columns before the third, and Undo / Redo step through them.
    /// The line below the buttons lists the columns and the undo and redo counts.
    /// </summary>
    static class Program
    {
        [STAThread]
        static void Main()
        {
            var table = new DataTable();
            table.Columns.Add("ID");
            table.Columns.Add("NAME");
            table.Columns.Add("QTY");
            table.Columns.Add("PRICE");
            table.Rows.Add("1", "Desk", "2", "850.00");
            table.Rows.Add("2", "Chair", "6", "390.00");
            table.Rows.Add("3", "Return", "1", "420.00");

            var grid = new C1FlexGridX { DataSource = table, Dock = DockStyle.Fill, AllowUndoRedo = true };
            var status = new Label { Dock = DockStyle.Bottom, Height = 40 };
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 34 };
            var form = new Form { Text = "FlexGridX example", ClientSize = new Size(640, 200) };
            Action show = () => status.Text = "Columns: " + string.Join(" | ", grid.Cols.Cast<Column>().Skip(1).Select(c => c.Name ?? "(new)"))
                + "\nUndo: " + grid.UndoRedoManager.UndoStackCount + "  Redo: " + grid.UndoRedoManager.RedoStackCount;
            grid.UndoRedoManagerUpdated += (s, e) => form.BeginInvoke(show); // after the grid has changed
            AddButton(buttons, "Add 2 columns", () => grid.Cols.InsertRange(3, 2));
            AddButton(buttons, "Undo", grid.PerformUndo);
            AddButton(buttons, "Redo", grid.PerformRedo);
            form.Controls.Add(grid);
            form.Controls.Add(buttons);
            form.Controls.Add(status);
            show();
            Application.Run(form);
        }

        static void AddButton(Control panel, string text, Action click)
        {
            var button = new Button { Text = text, AutoSize = true };
            button.Click += (s, e) => click();
            panel.Controls.Add(button);
        }
    }
}
