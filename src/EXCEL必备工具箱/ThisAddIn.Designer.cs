using Excel = Microsoft.Office.Interop.Excel;
using Office = Microsoft.Office.Core;

namespace EXCEL必备工具箱
{
    // The part of ThisAddIn that VSTO generates (fields, constructor, InternalStartup, the WithEvents
    // setters) and the command-bar menu with its timer and navigation refresh.
    public sealed partial class ThisAddIn
    {
        private Office.CommandBarButton menuButton1;
        private Office.CommandBarButton menuButton2;
        private Office.CommandBarButton menuButton3;
        private Office.CommandBarButton menuButton4;
        private Office.CommandBarButton menuButton5;
        private System.Timers.Timer refreshTimer = new System.Timers.Timer();
        private 撤销操作类 automationService;
        private Microsoft.Office.Tools.CustomTaskPaneCollection customTaskPanes;
        private Microsoft.Office.Tools.SmartTagCollection vstoSmartTags;
        private Excel.Application application;

        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        public ThisAddIn(Microsoft.Office.Tools.Excel.ApplicationFactory factory, System.IServiceProvider serviceProvider)
            : base(factory, serviceProvider, "AddIn", "ThisAddIn")
        {
            Globals.Factory = factory;
            RefreshTimer = refreshTimer;
        }

        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void InternalStartup()
        {
            this.Startup += new System.EventHandler(ThisAddIn_Startup);
            this.Shutdown += new System.EventHandler(ThisAddIn_Shutdown);
        }

        // Application is WithEvents: setting it moves the handlers to the new object.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        private void SetApplication(Excel.Application value)
        {
            if (application != null)
            {
                application.WorkbookNewSheet -= Application_WorkbookNewSheet;
                application.SheetActivate -= Application_SheetActivate;
                application.ProtectedViewWindowOpen -= Application_ProtectedViewWindowOpen;
                application.WorkbookActivate -= Application_WorkbookActivate;
                application.WorkbookDeactivate -= Application_WorkbookDeactivate;
                application.WindowResize -= Application_WindowResize;
            }
            application = value;
            if (application != null)
            {
                application.WorkbookNewSheet += Application_WorkbookNewSheet;
                application.SheetActivate += Application_SheetActivate;
                application.ProtectedViewWindowOpen += Application_ProtectedViewWindowOpen;
                application.WorkbookActivate += Application_WorkbookActivate;
                application.WorkbookDeactivate += Application_WorkbookDeactivate;
                application.WindowResize += Application_WindowResize;
            }
        }

        // The menu buttons are WithEvents too. The first one is the undo button: the add-in globals
        // hold it as MenuCTCX, whose Click runs the undo.
        private void SetMenuButtonA(Office.CommandBarButton value)
        {
            menuButton1 = value;
        }

        private void SetMenuButtonB(Office.CommandBarButton value)
        {
            SetMenuButton(ref menuButton2, value, MenuButton2_Click);
        }

        private void SetMenuButtonC(Office.CommandBarButton value)
        {
            SetMenuButton(ref menuButton3, value, HideSheetButton_Click);
        }

        private void SetMenuButtonD(Office.CommandBarButton value)
        {
            SetMenuButton(ref menuButton4, value, MenuButton4_Click);
        }

        private void SetMenuButtonE(Office.CommandBarButton value)
        {
            SetMenuButton(ref menuButton5, value, ExportButton_Click);
        }

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        private void SetMenuButton(ref Office.CommandBarButton field, Office.CommandBarButton value, Office._CommandBarButtonEvents_ClickEventHandler handler)
        {
            if (field != null)
            {
                field.Click -= handler;
            }
            field = value;
            if (field != null)
            {
                field.Click += handler;
            }
        }

        // The add-in's menu: undo, export data, hide sheets, help and export table, on the command
        // bar the undo settings (UndoSettingsForm) look in.
        private void 添加菜单()
        {
            Office.CommandBar bar = Application.CommandBars[ResourceStrings.StringTable.GetString(578692)];
            SetMenuButtonA(AddMenuButton(bar, ResourceStrings.StringTable.GetString(578704)));
            ScriptHost.ScriptEngine.SetTarget(MenuButton1());
            SetMenuButtonB(AddMenuButton(bar, "导出数据"));
            SetMenuButtonC(AddMenuButton(bar, "隐藏工作表"));
            SetMenuButtonD(AddMenuButton(bar, "帮助"));
            SetMenuButtonE(AddMenuButton(bar, "导出表格"));
        }

        private static Office.CommandBarButton AddMenuButton(Office.CommandBar bar, string caption)
        {
            Office.CommandBarButton button = (Office.CommandBarButton)bar.Controls.Add(Office.MsoControlType.msoControlButton, Temporary: true);
            button.Caption = caption;
            button.Style = Office.MsoButtonStyle.msoButtonCaption;
            return button;
        }

        private void RefreshTimer_Elapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            刷新导航();
        }

        // Redraws the sheet-navigation pane, on its own thread; nothing while there is no pane.
        public void 刷新导航()
        {
            MyTaskPane pane = ScriptHost.ScriptEngine.CurrentPane;
            if (pane == null || pane.IsDisposed)
            {
                return;
            }
            if (pane.InvokeRequired)
            {
                pane.BeginInvoke(new System.Windows.Forms.MethodInvoker(pane.Refresh));
            }
            else
            {
                pane.Refresh();
            }
        }
    }

    // VSTO's Globals: here it forwards to the VB side's holder, ExcelAddInHost.AddInHost.
    internal sealed partial class Globals
    {
        private Globals()
        {
        }

        internal static ThisAddIn ThisAddIn
        {
            get { return (ThisAddIn)ExcelAddInHost.AddInHost.ThisAddIn; }
            set { ExcelAddInHost.AddInHost.ThisAddIn = value; }
        }

        internal static Microsoft.Office.Tools.Excel.ApplicationFactory Factory
        {
            get { return ExcelAddInHost.AddInHost.GetApplicationFactory(); }
            set { ExcelAddInHost.AddInHost.SetApplicationFactory(value); }
        }
    }
}
