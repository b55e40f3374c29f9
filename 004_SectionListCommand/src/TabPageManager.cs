using System.Windows.Forms;

namespace SubFunc
{
    /// <summary>
    /// Shows and hides the pages of a TabControl by their index at construction. A TabControl
    /// cannot hide a page, so a hidden page is taken out and put back at its place.
    /// </summary>
    public class TabPageManager
    {
        private readonly TabControl _tabControl;
        private readonly TabPage[] _pages;

        public TabPageManager(TabControl tabControl)
        {
            _tabControl = tabControl;
            _pages = new TabPage[tabControl.TabPages.Count];
            for (int i = 0; i < _pages.Length; i++) _pages[i] = tabControl.TabPages[i];
        }

        public void ChangeTabPageVisible(int index, bool visible)
        {
            TabPage page = _pages[index];
            if (_tabControl.TabPages.Contains(page) == visible)
            {
                return;
            }
            if (!visible)
            {
                _tabControl.TabPages.Remove(page);
                return;
            }
            int position = 0;
            for (int i = 0; i < index; i++)
            {
                if (_tabControl.TabPages.Contains(_pages[i])) position++;
            }
            _tabControl.TabPages.Insert(position, page);
        }
    }
}
