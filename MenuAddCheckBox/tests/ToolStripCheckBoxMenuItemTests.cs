/*
 * xUnit tests for the check-box menu item. The first test sets the state through both the item's
 * checkState property and its inner check box, and expects CheckChanged with the item as sender
 * after each change. The second expects newMenuStrip to return nine unchecked items with the
 * listed names in order, built anew on each call.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using MenuAddCheckBox;
using Xunit;

public class ToolStripCheckBoxMenuItemTests
{
    [Fact]
    public void EveryStateChangeRaisesCheckChangedWithTheItemAsSender()
    {
        var item = new ToolStripCheckBoxMenuItem("IgnoreCase");
        Assert.Equal("IgnoreCase", item.TxtName);
        var seen = new List<Tuple<object, CheckState>>();
        // The handler reads item.checkState when the event fires, so each tuple records the state
        // after that change.
        item.CheckChanged += (sender, e) => seen.Add(Tuple.Create(sender, item.checkState));

        item.checkState = CheckState.Checked;
        // Setting the inner control directly must also raise CheckChanged, which is why three
        // Indeterminate-inclusive entries are expected.
        item.CheckBoxControl.CheckState = CheckState.Indeterminate;
        item.checkState = CheckState.Unchecked;

        Assert.All(seen, change => Assert.Same(item, change.Item1));
        Assert.Equal(new[] { CheckState.Checked, CheckState.Indeterminate, CheckState.Unchecked },
                     seen.Select(change => change.Item2).ToArray());
    }

    [Fact]
    public void NewMenuStripHoldsTheNineOptionsUncheckedInOrder()
    {
        ContextMenuStrip menu = ToolStripCheckBoxMenuItem.newMenuStrip();
        var items = menu.Items.Cast<ToolStripCheckBoxMenuItem>().ToList();
        Assert.Equal(new[] { "Compiled", "CultureInvariant", "ECMAScript", "ExplicitCapture", "IgnoreCase",
                             "IgnorePatternWhitespace", "Multiline", "RightToLeft", "Singleline" },
                     items.Select(item => item.TxtName));
        Assert.All(items, item => Assert.Equal(CheckState.Unchecked, item.checkState));
        // Differing first items across two calls show the items are not shared between menus.
        Assert.NotSame(menu.Items[0], ToolStripCheckBoxMenuItem.newMenuStrip().Items[0]);
    }
}
