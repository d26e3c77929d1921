using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;

namespace QUASAREN
{
	/// <summary>
	/// What the map needs from any object placed on it: selection, position, title and removal.
	/// </summary>
	public interface IVisualObject : INotifyPropertyChanged
	{
		bool IsSelected { get; set; }
		Point Position { get; set; }
		string Title { get; }
		void RemoveFrom(Canvas map);
	}
}
