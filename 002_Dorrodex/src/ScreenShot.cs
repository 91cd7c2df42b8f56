using System.Windows.Forms;

namespace IView.UI.Forms
{
	/// <summary>
	/// The selector window: the user moves and sizes it over the part of the screen to record.
	/// </summary>
	public class ScreenShot : Form
	{
		public ScreenShot()
		{
			Text = "Select Area";
			FormBorderStyle = FormBorderStyle.Sizable;
			Opacity = 0.5;
		}
	}
}
