using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using EXCEL.Tabclass;
using EXCEL.Taskclass;
using Excel = Microsoft.Office.Interop.Excel;
using Office = Microsoft.Office.Core;


namespace EXCEL必备工具箱
{
    [Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObject(0)]
    [System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name = "FullTrust")]
    public sealed partial class ThisAddIn : Microsoft.Office.Tools.AddInBase
    {
        private 撤销操作类 undoManager;
        private Office.CommandBarButton undoButton;
        private Office.CommandBarButton exportButton;
        private Office.CommandBarButton hideSheetButton;
        private Office.CommandBarButton refreshButton;
        private Office.CommandBarButton helpButton;
        private System.Timers.Timer refreshTimer;
        private Microsoft.Office.Tools.CustomTaskPaneCollection customTaskPanes;
        private Microsoft.Office.Tools.SmartTagCollection vstoSmartTags;
        private Excel.Application application;

        static ThisAddIn()
        {
            StringTable.Current.Initialize();
        }

        protected override object RequestComAddInAutomationService()
        {
            if (undoManager == null)
                undoManager = new 撤销操作类();
            return undoManager;
        }

        private Office.CommandBarButton UndoButton
        {
            get { return undoButton; }
        }

        private Office.CommandBarButton ExportButton
        {
            get { return exportButton; }
        }

        private Office.CommandBarButton HideSheetButton
        {
            get { return hideSheetButton; }
        }

        private Office.CommandBarButton RefreshButton
        {
            get { return refreshButton; }
        }

        private Office.CommandBarButton HelpButton
        {
            get { return helpButton; }
        }

        private System.Timers.Timer RefreshTimer
        {
            get { return refreshTimer; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.Timers.ElapsedEventHandler handler = new System.Timers.ElapsedEventHandler(RefreshTimer_Elapsed);
                if (refreshTimer != null)
                    refreshTimer.Elapsed -= handler;
                refreshTimer = value;
                if (refreshTimer != null)
                    refreshTimer.Elapsed += handler;
            }
        }

        private void ThisAddIn_Startup(object sender, EventArgs e)
        {
            try
            {
                添加菜单();
                if (Operators.CompareString(Common.Instance.GetConfig(GetResourceString(389382)), GetResourceString(6512), false) != 0)
                {
                    BackgroundTask.Instance.Start();
                }

                if (Operators.CompareString(Common.Instance.GetConfig(GetResourceString(58150)), GetResourceString(6512), false) != 0)
                {
                    int otherCount = 0;
                    bool reservedFound = false;
                    string startupPath = Common.Instance.ExcelApp.StartupPath;
                    if (Directory.Exists(startupPath))
                    {
                        string[] files = Microsoft.VisualBasic.FileIO.FileSystem.GetFiles(startupPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, GetResourceString(643408)).ToArray();
                        for (int i = 0; i < files.Length; i++)
                        {
                            string file = files[i];
                            string name = Path.GetFileNameWithoutExtension(file).ToLower();
                            if (Operators.CompareString(Path.GetExtension(file).ToLower(), GetResourceString(30370), false) == 0)
                                continue;
                            if (Operators.CompareString(name, GetResourceString(643422), false) == 0)
                                reservedFound = true;
                            else if (!name.StartsWith(GetResourceString(16788)))
                                otherCount++;
                        }
                    }

                    if (otherCount > 0 | reservedFound)
                    {
                        StatusForm statusForm = new StatusForm();
                        if (Common.Instance.IsWpsHost)
                        {
                            statusForm.SD.Enabled = false;
                        }
                        if (otherCount == 0)
                        {
                            statusForm.Label1.Text = GetResourceString(643442);
                            statusForm.Label1.ForeColor = Color.Red;
                        }
                        if (!reservedFound)
                        {
                            statusForm.Label2.Text = GetResourceString(643490);
                            statusForm.Label2.ForeColor = Color.Red;
                        }
                        statusForm.Show();
                    }
                }

                if (Operators.CompareString(Common.Instance.GetConfig(GetResourceString(574440)), GetResourceString(4762), false) == 0 && Common.Instance.ExcelVersion < 12)
                {
                    Common.Instance.ExcelApp.Caption = "";
                    if (Common.Instance.ExcelApp.Windows.Count > 0)
                    {
                        Common.Instance.ExcelApp.ActiveWindow.Caption = Common.Instance.ExcelApp.ActiveWorkbook.FullName;
                    }
                }

                if (StartupState.Instance.HasPendingWorkbook() && Conversion.Val(Common.Instance.GetConfig(GetResourceString(643532))) > Conversion.Val(Common.Instance.GetConfig(GetResourceString(465978))))
                {
                    MsgBoxResult answer = Interaction.MsgBox(GetResourceString(643546) + Common.Instance.GetConfig(GetResourceString(643532)) + GetResourceString(643586), MsgBoxStyle.YesNoCancel | MsgBoxStyle.Question, GetResourceString(914));
                    if (answer == MsgBoxResult.Yes)
                    {
                        Common.Instance.OpenLastWorkbook();
                    }
                    if (answer == MsgBoxResult.No)
                    {
                        HistoryRecords.Delete(GetResourceString(643670));
                        Common.Instance.SetConfig(GetResourceString(643532), "");
                    }
                    if (answer != MsgBoxResult.Cancel)
                    {
                        Common.Instance.SetConfig(GetResourceString(643532), "");
                    }
                }

                if (!Common.Instance.IsWpsHost
                    && Operators.CompareString(Common.Instance.GetConfig(GetResourceString(29974)), GetResourceString(4762), false) == 0
                    && Operators.CompareString(Common.Instance.GetConfig(GetResourceString(643788)), GetResourceString(430318), false) == 0)
                {
                    KCH.KCHstart();
                }

                RefreshTimer.Interval = 300d;
                RefreshTimer.Enabled = true;
                RefreshTimer.AutoReset = false;
            }
            catch (Exception)
            {
                Common.Instance.ResetState();
            }

            if (Information.Err().Number != 0)
            {
                Common.Instance.ResetState();
            }
        }

        private void ThisAddIn_Shutdown(object sender, EventArgs e)
        {
            try
            {
                BackgroundTask.Instance.Stop();
                if (KCH.K_IsStart)
                {
                    Common.Instance.SetConfig(GetResourceString(643788), GetResourceString(430318));
                }
                else
                {
                    Common.Instance.SetConfig(GetResourceString(643788), "");
                }
                KCH.KCHend();

                if (KeyValue.TabModeActive)
                {
                    KeyValue.TabModeActive = false;
                    try
                    {
                        foreach (MultiTabForm form in KeyValue.平铺窗口集合.Values)
                        {
                            form.Dispose();
                        }
                        KeyValue.平铺窗口集合 = null;
                        KeyValue.TabHost.Dispose();
                        KeyValue.TabHost = null;
                    }
                    catch (Exception)
                    {
                    }
                    try
                    {
                        foreach (NativeWindowListener listener in KeyValue.窗口钩子.Values)
                        {
                            listener.ReleaseHandle();
                        }
                        KeyValue.窗口钩子 = null;
                        KeyValue.MainWindowListener.ReleaseHandle();
                        KeyValue.MainWindowListener = null;
                    }
                    catch (Exception)
                    {
                    }
                    KeyValue.CurrentTabForm = null;
                    KeyValue.CurrentListener = null;
                }

                Common.Instance.SetToolButton(null);
                SetUndoButton(null);
                SetExportButton(null);
                SetHideSheetButton(null);
                SetRefreshButton(null);
                SetHelpButton(null);
                Common.Instance.NavigationPane = null;
                Common.Instance.ClosePane(null);
                if (Common.Instance.ExcelVersion < 15)
                {
                    Common.Instance.SetConfig(GetResourceString(527642), "");
                }
                RefreshTimer.Dispose();
                RefreshTimer = null;
            }
            catch (Exception)
            {
                Common.Instance.ResetState();
            }
        }

        private void HideSheetButton_Click(Office.CommandBarButton ctrl, ref bool cancelDefault)
        {
            Common.Instance.隐藏工作表();
        }
        private void ExportDataButton_Click(Office.CommandBarButton ctrl, ref bool cancelDefault)
        {
            Common.Instance.ExportDataTable();
        }
        private void ExportTableButton_Click(Office.CommandBarButton ctrl, ref bool cancelDefault)
        {
            Common.Instance.导出表格();
        }
        private void HelpButton_Click(Office.CommandBarButton ctrl, ref bool cancelDefault)
        {
            Common.Instance.ShowHelp();
        }
        private void Application_WorkbookNewSheet(Excel.Workbook workbook, object sheet)
        {
            刷新导航();
        }
        private void Application_SheetActivate(object sheet)
        {
            刷新导航();
            KCH.DrawJGD();
        }
        private void Application_ProtectedViewWindowOpen(Excel.ProtectedViewWindow protectedWindow)
        {
            try
            {
                bool edited = false;
                if (Operators.CompareString(Common.Instance.GetConfig(GetResourceString(574478)), GetResourceString(4762), false) == 0)
                {
                    protectedWindow.Edit(Missing.Value, Missing.Value);
                    edited = true;
                    Notices.Post(Notices.For(HostContext.Current.NoticeSource), GetResourceString(201834) + Common.Instance.ExcelApp.Version + GetResourceString(201926), GetResourceString(201988), 1);
                    Notices.Post(Notices.For(HostContext.Current.NoticeSource), GetResourceString(201834) + Common.Instance.ExcelApp.Version + GetResourceString(201926), GetResourceString(202036), 1);
                    Notices.Post(Notices.For(HostContext.Current.NoticeSource), GetResourceString(201834) + Common.Instance.ExcelApp.Version + GetResourceString(201926), GetResourceString(202088), 1);
                }
                if (KeyValue.TabModeActive)
                {
                    if (!edited)
                    {
                        protectedWindow.Edit(Missing.Value, Missing.Value);
                    }
                    Common.Instance.ExcelApp.ActiveWindow.DisplayVerticalScrollBar = true;
                    Common.Instance.ExcelApp.ActiveWindow.DisplayHorizontalScrollBar = true;
                    Common.Instance.ExcelApp.ActiveWindow.DisplayWorkbookTabs = true;
                }
            }
            catch (Exception)
            {
            }
        }
        private void Application_WorkbookDeactivate(Excel.Workbook workbook)
        {
            KCH.UnShow();
        }
        private void Application_WorkbookActivate(Excel.Workbook workbook)
        {
            KCH.DrawJGD();
        }
        private void Application_WindowResize(Excel.Workbook workbook, Excel.Window window)
        {
            try
            {
                if (window.WindowState != Excel.XlWindowState.xlMinimized)
                {
                    KCH.DrawJGD();
                }
                else
                {
                    KCH.UnShow();
                }
            }
            catch (Exception)
            {
            }
        }

        internal static string GetResourceString(int id)
        {
            return StringTable.Current.Get(id);
        }

        #region VSTO 生成的代码

        internal Microsoft.Office.Tools.CustomTaskPaneCollection CustomTaskPanes
        {
            get { return this.customTaskPanes; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { this.customTaskPanes = value; }
        }

        internal Microsoft.Office.Tools.SmartTagCollection VstoSmartTags
        {
            get { return this.vstoSmartTags; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { this.vstoSmartTags = value; }
        }

        internal Excel.Application Application
        {
            get
            {
                return this.application;
            }
            private set
            {
                this.application = value;
            }
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        protected override void Initialize()
        {
            base.Initialize();
            this.Application = this.GetHostItem<Excel.Application>(typeof(Excel.Application), "Application");
            Globals.ThisAddIn = this;
            global::System.Windows.Forms.Application.EnableVisualStyles();
            this.InitializeCachedData();
            this.InitializeControls();
            this.InitializeComponents();
            this.InitializeData();
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        protected override void FinishInitialization()
        {
            this.OnStartup();
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        protected override void InitializeDataBindings()
        {
            this.BeginInitialization();
            this.BindToData();
            this.EndInitialization();
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        private void InitializeCachedData()
        {
            if (this.DataHost == null)
            {
                return;
            }
            if (this.DataHost.IsCacheInitialized)
            {
                this.DataHost.FillCachedData(this);
            }
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void InitializeData()
        {
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void BindToData()
        {
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        private void StartCaching(string propertyName)
        {
            this.DataHost.StartCaching(this, propertyName);
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        private void StopCaching(string propertyName)
        {
            this.DataHost.StopCaching(this, propertyName);
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        private bool IsCached(string propertyName)
        {
            return this.DataHost.IsCached(this, propertyName);
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void BeginInitialization()
        {
            this.BeginInit();
            this.CustomTaskPanes.BeginInit();
            this.VstoSmartTags.BeginInit();
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        [System.Diagnostics.DebuggerNonUserCode()]
        private void EndInitialization()
        {
            this.VstoSmartTags.EndInit();
            this.CustomTaskPanes.EndInit();
            this.EndInit();
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void InitializeControls()
        {
            this.CustomTaskPanes = Globals.Factory.CreateCustomTaskPaneCollection(null, null, "CustomTaskPanes", "CustomTaskPanes", this);
            this.VstoSmartTags = Globals.Factory.CreateSmartTagCollection(null, null, "VstoSmartTags", "VstoSmartTags", this);
        }

        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode()]
        private void InitializeComponents()
        {
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        private bool NeedsFill(string propertyName)
        {
            return this.DataHost.NeedsFill(this, propertyName);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        protected override void OnShutdown()
        {
            this.VstoSmartTags.Dispose();
            this.CustomTaskPanes.Dispose();
            base.OnShutdown();
        }

        #endregion
    }
}
