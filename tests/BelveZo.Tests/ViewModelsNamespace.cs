// PaymentsComparer.cs names the namespace of the view models, which need WPF and stay out of here.
namespace BelveZo.ViewModels { }
