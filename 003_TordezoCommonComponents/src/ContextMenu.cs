/*
 * Wraps a Janus context menu so that showing it hands back the command the user clicked. Each Show
 * overload clears the recorded choice, shows the menu, then returns whatever OnCommandClick
 * stored, or null if nothing was recorded. The AddCommand overloads build commands from text and
 * key, with an optional image index and parent collection.
 */
using Janus.Windows.UI.CommandBars;
using Janus.Windows.UI;
using System.ComponentModel;
using System.Drawing;

namespace Tordezo.Common.Components
{
	/// <summary>
	/// Context menu that returns the command the user clicked.
	/// </summary>
	[ToolboxItem(true), ToolboxItemFilter("Tordezo.Common.Components")]
	public class ContextMenu : UIContextMenu
	{
		/// <summary>
		/// Set by OnCommandClick and reset at the start of each Show, so one call's choice never
		/// leaks into the next.
		/// </summary>
		UICommand _selectedCommand;

		public ContextMenu() : this(VisualStyle.Standard) {}
		public ContextMenu(VisualStyle visualStyle)
		{
			VisualStyle = visualStyle;
			// The menu gets its own command manager, styled like the menu itself.
			CommandManager = new UICommandManager();
			CommandManager.VisualStyle = visualStyle;
		}
		public UICommand Show()
		{
			_selectedCommand = null;
			base.Show();
			return _selectedCommand;
		}
		public UICommand Show(Point pos)
		{
			_selectedCommand = null;
			base.Show(pos);
			return _selectedCommand;
		}
		public UICommand AddCommand(string text, string key)
		{
			return AddCommand(text, key, Commands);
		}
		public UICommand AddCommand(string text, string key, int imageIndex)
		{
			return AddCommand(text, key, imageIndex, Commands);
		}
		/// <summary>
		/// Adds to the given collection, so passing a command's own collection nests a submenu.
		/// </summary>
		public UICommand AddCommand(string text, string key, int imageIndex, UICommandCollection parentCommands)
		{
			UICommand command = new UICommand(key, text, imageIndex);
			parentCommands.Add(command);
			return command;
		}
		public UICommand AddCommand(string text, string key, UICommandCollection parentCommands)
		{
			UICommand command = new UICommand(key, text);
			parentCommands.Add(command);
			return command;
		}
		protected override void OnCommandClick(CommandEventArgs e)
		{
			_selectedCommand = e.Command;
		}
	}
}
