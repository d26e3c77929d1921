/*
 * Asks for a region name and offers the existing App.Regions titles; OK stores the combo box text
 * as RegionName and closes.
 */
using System.Windows;

namespace QUASAREN.Dialogs
{
	public partial class AddRegionDialog
	{
		public string RegionName { get; private set; }

		public AddRegionDialog()
		{
			InitializeComponent();

			foreach (var region in App.Regions)
			{
				txtRegion.Items.Add(region.GetTitle());
			}
			txtRegion.Focus();
		}

		private void btnOk_Click(object sender, RoutedEventArgs e)
		{
			RegionName = txtRegion.Text;
			DialogResult = true;
			Close();
		}
	}
}
