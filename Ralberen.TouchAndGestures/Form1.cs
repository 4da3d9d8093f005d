/*
 * Form that only runs the designer setup of its hidden, bottom-docked touch bar and menus.
 */
using System.Windows.Forms;

namespace Ralberen.TouchAndGestures
{
    public partial class Form1 : Form
    {
        public Form1()
        {
            InitializeComponent();
        }
    }
}
