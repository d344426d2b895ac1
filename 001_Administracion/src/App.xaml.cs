/*
 * Starts the MAUI app by loading its XAML markup, then showing MainPage as the first page.
 */
using Microsoft.Maui.Controls;

namespace Administracion
{
    public partial class App : Application
    {
        public App()
        {
            InitializeComponent();

            MainPage = new MainPage();
        }
    }
}
