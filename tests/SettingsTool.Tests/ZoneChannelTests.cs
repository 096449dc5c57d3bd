/*
 * Loads the MOTOTRBO settings file into a response, opens a settings window on it at the
 * zones/channels tab, edits the tree as a user would and checks the settings the window would
 * write. xUnit builds the class anew for each test, so the licence flags that one test sets do not
 * reach the next. Rename drives the tree's label editor, so the tests check the tree's own rules
 * on which nodes accept a new label.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using CustomSerializer;
using GALRITIX;
using TurboVUi;
using Xunit;

namespace SettingsTool.Tests;

/// <summary>
/// The zones/channels tab of the settings window, filled from the stand-in's MOTOTRBO settings
/// file: what is edited in its tree comes back in the settings that the window writes.
/// </summary>
[Collection("Gateway")]
public class ZoneChannelTests {
    private readonly GALRITIXGetSettingsResponse resp = new GALRITIXGetSettingsResponse();

    public ZoneChannelTests() {
        FileSettingsSerializer.LoadSettings(GatewayFixture.SettingsFile, resp);
    }

    [Fact]
    public void AliasesAndVisibility_EditedInTheTree_ComeBack() {
        GALRITIXSetSettings sent = Edit(control => {
            TreeView tree = control.ZonesChannelsTree;
            // Root nodes are zones; maint is the second channel of the first zone.
            TreeNode north = tree.Nodes[0], maint = north.Nodes[1];
            Assert.True(Rename(tree, north, "Northern"));
            Assert.True(Rename(tree, maint, "Maintenance"));
            tree.SelectedNode = north;
            // The box is disabled for a zone and enabled for a channel. For this channel it starts
            // unchecked, as read from the file.
            Assert.False(control.VisibleCheckBox.Enabled);
            tree.SelectedNode = maint;
            Assert.True(control.VisibleCheckBox.Enabled);
            Assert.False(control.VisibleCheckBox.Checked);
            control.VisibleCheckBox.Checked = true;
        });
        // Only the renamed zone and channel change; the others keep their aliases.
        Assert.Equal(new[] { "Northern", "South" }, sent.Zones.Select(z => z.Alias));
        Assert.Equal(new[] { "Ops", "Maintenance" }, sent.Zones[0].Channels.Select(c => c.Alias));
        Assert.True(sent.Zones[0].Channels[1].Visible);
    }

    [Fact]
    public void EnhancedUI_Licensed_TitleGroupAndChannelRenamedWithTheGroupsPicture() {
        resp.EnhancedUILicensed = true;
        resp.PictureAttachmentsLicensed = true;
        TreeNodeEnhancedGroup group = null;
        GALRITIXSetSettings sent = Edit(control => {
            // The third root node holds the Enhanced UI title, with scan groups below it and their
            // channels below them.
            TreeNode title = control.ZonesChannelsTree.Nodes[2];
            group = (TreeNodeEnhancedGroup)title.Nodes[0];
            Assert.True(Rename(control.ZonesChannelsTree, title, "Dispatch"));
            Assert.True(Rename(control.ZonesChannelsTree, group, "North field"));
            Assert.True(Rename(control.ZonesChannelsTree, group.Nodes[0], "Ops scan"));
            // Nodes.Find matches on Name, so a rename sets the node's Name key as well as its
            // Text.
            Assert.Same(group, control.ZonesChannelsTree.Nodes.Find("North field", true).Single());
            Assert.Same(group.Nodes[0], control.ZonesChannelsTree.Nodes.Find("Ops scan", true).Single());
        });
        Assert.Equal("Dispatch", sent.EnhancedUITitle);
        Assert.Equal("North field", sent.EnhancedUIScanGroups.Single().name);
        Assert.Equal(new[] { "Ops scan", "Field" }, sent.EnhancedUIScanGroups[0].channels.Select(c => c.name));
        // The group's picture attachment takes the new title too, and the attachment id passes
        // through unchanged.
        Assert.Equal("North field", group.imageAttachment.Title);
        Assert.Equal(resp.EnhancedUIAttachmentId, sent.EnhancedUIAttachmentId);
    }

    [Fact]
    public void EnhancedUI_Unlicensed_IsShownButNotEditable_AndHasNoPictures() {
        TreeNodeEnhancedGroup group = null;
        GALRITIXSetSettings sent = Edit(control => {
            TreeNode title = control.ZonesChannelsTree.Nodes[2];
            group = (TreeNodeEnhancedGroup)title.Nodes[0];
            Assert.Equal("Operations", title.Text);
            // Unlicensed, the tree refuses to start the edit. The title and group therefore keep
            // the file's names, and the group has no picture.
            Assert.False(Rename(control.ZonesChannelsTree, title, "Dispatch"));
            Assert.False(Rename(control.ZonesChannelsTree, group, "North field"));
        });
        Assert.Equal("Operations", sent.EnhancedUITitle);
        Assert.Equal("All field", sent.EnhancedUIScanGroups.Single().name);
        Assert.Null(group.imageAttachment);
    }

    // Shows the settings window on the zones/channels tab, runs edit on its control and gives
    // what the window would write.
    private GALRITIXSetSettings Edit(Action<ZoneChannelAliasesControl> edit) {
        using (SettingsForm form = new SettingsForm(GatewayFixture.Ip, resp, null)) {
            form.Show();
            Ui.Get<TabControl>(form, "tabControl").SelectedTab = Ui.Get<TabPage>(form, "mototrboZoneChanTab");
            // Lets the window handle the tab change before edit runs.
            Application.DoEvents();
            edit(Ui.Get<ZoneChannelAliasesControl>(form, "zoneChannelAliasesControl1"));
            return (GALRITIXSetSettings)Ui.Call(form, "GetGALRITIXSettingsFromForm");
        }
    }

    // Edits a node's label in place as a user does; false when the tree refuses the edit.
    private static bool Rename(TreeView tree, TreeNode node, string text) {
        tree.SelectedNode = node;
        node.BeginEdit();
        // IsEditing stays false when the tree refuses the edit.
        if (!node.IsEditing)
            return false;
        // The label editor is a TextBox child of the tree, and EndEdit(false) commits its text.
        // Comparing Text afterwards also catches an edit that was cancelled after it ended.
        tree.Controls.OfType<TextBox>().Single().Text = text;
        node.EndEdit(false);
        return node.Text == text;
    }
}
