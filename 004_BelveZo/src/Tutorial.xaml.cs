using NordaVio;
using System.Windows;
using System.Windows.Controls;

namespace BelveZo
{
    /// <summary>
    /// The tutorial shown at the first login and from the options menu; closing it lets the
    /// payments polling start.
    /// </summary>
    public partial class Tutorial : UserControl
    {
        public event DependencyPropertyChangedEventHandler TutorialVisibilityChanged;

        public Tutorial()
        {
            InitializeComponent();
        }

        private void CloseTutorial_Click(object sender, RoutedEventArgs e)
        {
            Api.log.Info("CLICK");
            this.Visibility = Visibility.Collapsed;
        }

        protected override void OnPropertyChanged(DependencyPropertyChangedEventArgs e)
        {
            base.OnPropertyChanged(e);
            if (e.Property == VisibilityProperty)
                TutorialVisibilityChanged?.Invoke(this, e);
        }
    }
}
