using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using Tordezo.Wizard;
using Xunit;

namespace TordezoWizard.Tests
{
    /// <summary>
    /// The wizard's buttons, pressed on the window WizardHelper shows: Next, then Back returns to
    /// the first page, then Cancel ends the wizard with False.
    /// </summary>
    public class WizardTests
    {
        static void Later(Action action)
        {
            var timer = new Timer { Interval = 50 };
            timer.Tick += delegate { timer.Stop(); timer.Dispose(); action(); };
            timer.Start();
        }

        static void Click(IWizard wizard, string button)
        {
            ((Button)wizard.WizardHostControl.FindForm().Controls.Find(button, true)[0]).PerformClick();
        }

        class FirstPage : WizardFirstPage
        {
            readonly List<string> _log;
            public FirstPage(List<string> log) : base("First", "", false, new Panel()) { _log = log; }
            public override void GetNextPage(out IWizardPage page) { page = new LastPage(_log); }
            public override bool HasNextPage() { return true; }
            public override void Activated()
            {
                _log.Add("first");
                Later(() => Click(_wizard, _log.Count == 1 ? "cmdNext" : "cmdCancel"));
            }
        }

        class LastPage : WizardLastPage
        {
            readonly List<string> _log;
            public LastPage(List<string> log) : base("Last", "", true, new Panel()) { _log = log; }
            public override void Activated()
            {
                _log.Add("last");
                Later(() =>
                {
                    Click(_wizard, "cmdBack");
                    if (_log[_log.Count - 1] == "last") Click(_wizard, "cmdCancel");
                });
            }
        }

        // Xvfb has no window manager to activate the wizard's window, so Mono raises no
        // Activated, on which the wizard shows its first page: it is raised here.
        static void Activate()
        {
            foreach (Form form in Application.OpenForms)
                typeof(Form).GetMethod("OnActivated", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(form, new object[] { EventArgs.Empty });
        }

        [Fact]
        public void BackReturnsToThePreviousPage()
        {
            var log = new List<string>();
            Later(Activate);
            Assert.False(WizardHelper.ShowWizard(null, new FirstPage(log)));
            Assert.Equal(new[] { "first", "last", "first" }, log.ToArray());
        }

        class WorkPage : WizardProgressPageMT
        {
            public WorkPage() : base("Work", "", "Ready") { }
            protected override void Work(ref bool cancel) { }
            public override void GetNextPage(out IWizardPage page) { page = null; }
            public override bool HasNextPage() { return false; }
        }

        /// <summary>Cancel on a work page before its Next started the work lets the wizard end.</summary>
        [Fact]
        public void CancelBeforeTheWorkStartsEndsThePage()
        {
            bool canChangePage;
            new WorkPage().BeforePageChange(PageChangeEnum.pcCancel, out canChangePage);
            Assert.True(canChangePage);
        }

        /// <summary>A window that the wizard's dialog disabled is usable again once the wizard ends.</summary>
        [Fact]
        public void TheWizardsEndGivesTheOtherWindowsBack()
        {
            using (var editor = new Form())
            {
                editor.Show();
                Later(Activate);
                WizardHelper.ShowWizard(null, new FirstPage(new List<string>()));
                Assert.True(editor.Enabled);
            }
        }
    }
}
