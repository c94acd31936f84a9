using BelveZo.Utils;
using System.Windows.Controls;

namespace BelveZo
{
    /// <summary>
    /// Logica di interazione per ConnectionError.xaml
    /// </summary>
    public partial class ConnectionError : UserControl
    {
        /// <summary>
        /// The title and text blocks start empty; this constructor sets no content.
        /// </summary>
        public ConnectionError()
        {
            InitializeComponent();
        }
    }

}
