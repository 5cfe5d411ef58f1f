/*
 * Builds the Window Height dialog from its designer-defined controls and layout.
 */
using System.Windows.Forms;

namespace dordeLin
{
    public partial class WindowHeightForm : Form
    {
        public WindowHeightForm()
        {
            // Creates and positions every control; any use of those fields must follow this call.
            InitializeComponent();
        }
    }
}
