/*
 * A loading view with no behaviour beyond its markup.
 */
using System.Windows.Controls;

namespace BelveZo {
    public partial class Loading : UserControl {
        public Loading() {
            InitializeComponent();
        }
    }
}
