using Excel = Microsoft.Office.Interop.Excel;
using Office = Microsoft.Office.Core;
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;

namespace EXCEL必备工具箱
{
    [Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObject(0)]
    [System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name = "FullTrust")]
    public sealed partial class ThisAddIn : Microsoft.Office.Tools.AddInBase
    {
        static ThisAddIn()
        {
            ResourceBootstrap.ResourceLoader.Initialize();
            StartupBootstrap.StartupInitializer.Initialize();
        }

        internal static string GetLocalizedString(int id)
        {
            return ResourceBootstrap.ResourceLoader.GetString(id);
        }

        protected override object RequestComAddInAutomationService()
        {
            if (automationService == null)
            {
                automationService = new 撤销操作类();
            }
            return automationService;
        }

        private Office.CommandBarButton MenuButton1()
        {
            return menuButton1;
        }

        private Office.CommandBarButton MenuButton2()
        {
            return menuButton2;
        }

        private Office.CommandBarButton MenuButton3()
        {
            return menuButton3;
        }

        private Office.CommandBarButton MenuButton4()
        {
            return menuButton4;
        }

        private Office.CommandBarButton MenuButton5()
        {
            return menuButton5;
        }

        private System.Timers.Timer RefreshTimer
        {
            get
            {
                return refreshTimer;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.Timers.ElapsedEventHandler handler = RefreshTimer_Elapsed;
                if (refreshTimer != null)
                {
                    refreshTimer.Elapsed -= handler;
                }
                refreshTimer = value;
                if (refreshTimer != null)
                {
                    refreshTimer.Elapsed += handler;
                }
            }
        }

        private void ThisAddIn_Startup(object sender, EventArgs e)
        {
            try
            {
                添加菜单();
                if (Operators.CompareString(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(390554)), GetLocalizedString(7500), false) != 0)
                {
                    SessionHelper.OnStartup();
                }

                //检查启动目录中的文件
                if (Operators.CompareString(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(58970)), GetLocalizedString(7500), false) != 0)
                {
                    int otherFiles = 0;
                    bool ownFileFound = false;
                    string fileName = "";
                    if (Microsoft.VisualBasic.FileIO.FileSystem.DirectoryExists(ScriptHost.ScriptEngine.ExcelApp.StartupPath))
                    {
                        string[] files = Microsoft.VisualBasic.FileIO.FileSystem.GetFiles(ScriptHost.ScriptEngine.ExcelApp.StartupPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, new string[] { GetLocalizedString(645108) }).ToArray();
                        for (int i = 0; i < files.Length; i++)
                        {
                            string file = files[i];
                            fileName = Path.GetFileName(file).ToLower();
                            if (Operators.CompareString(Path.GetExtension(file).ToLower(), GetLocalizedString(31242), false) == 0)
                            {
                                continue;
                            }
                            if (Operators.CompareString(fileName, GetLocalizedString(645122), false) == 0)
                            {
                                ownFileFound = true;
                                continue;
                            }
                            if (!fileName.Contains(GetLocalizedString(17748)))
                            {
                                otherFiles++;
                            }
                        }
                    }
                    if (otherFiles > 0 | ownFileFound)
                    {
                        AQTS form1 = new AQTS();
                        if (ScriptHost.ScriptEngine.RestrictedMode)
                        {
                            form1.SD.Visible = false;
                        }
                        if (otherFiles == 0)
                        {
                            form1.Label1.Text = GetLocalizedString(645142);
                            form1.Label1.ForeColor = Color.Red;
                        }
                        if (!ownFileFound)
                        {
                            form1.Label2.Text = GetLocalizedString(645190);
                            form1.Label2.ForeColor = Color.Red;
                        }
                        form1.Show();
                    }
                }

                if (Operators.CompareString(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(576156)), GetLocalizedString(5774), false) == 0 && ScriptHost.ScriptEngine.ExcelVersion < 12)
                {
                    ScriptHost.ScriptEngine.ExcelApp.Caption = "";
                    if (ScriptHost.ScriptEngine.ExcelApp.Windows.Count > 0)
                    {
                        ScriptHost.ScriptEngine.ExcelApp.ActiveWindow.Caption = ScriptHost.ScriptEngine.ExcelApp.ActiveWorkbook.FullName;
                    }
                }

                //新版本提示
                if (ExcelBridge.ExcelOperations.CheckFileStatus() && Conversion.Val(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(645232))) > Conversion.Val(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(467180))))
                {
                    MsgBoxResult result = Interaction.MsgBox(GetLocalizedString(645246) + ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(645232)) + GetLocalizedString(645286), MsgBoxStyle.YesNoCancel | MsgBoxStyle.Question, GetLocalizedString(1156));
                    if (result == MsgBoxResult.Yes)
                    {
                        ScriptHost.ScriptEngine.ApplyUpdate();
                    }
                    if (result == MsgBoxResult.No)
                    {
                        MessageBox.Show(GetLocalizedString(645370));
                        ScriptHost.ScriptEngine.SaveSetting(GetLocalizedString(645232), "");
                    }
                    if (result != MsgBoxResult.Cancel)
                    {
                        ScriptHost.ScriptEngine.SaveSetting(GetLocalizedString(645232), "");
                    }
                }

                if (!ScriptHost.ScriptEngine.RestrictedMode
                    && Operators.CompareString(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(30846)), GetLocalizedString(5774), false) == 0
                    && Operators.CompareString(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(645488)), GetLocalizedString(431520), false) == 0)
                {
                    KCH.KCHstart();
                }

                RefreshTimer.Interval = 300;
                RefreshTimer.AutoReset = true;
                RefreshTimer.Enabled = false;
            }
            catch (Exception)
            {
                ScriptHost.ScriptEngine.ResetWorkbookState();
            }
            if (Information.Err().Number != 0)
            {
                ScriptHost.ScriptEngine.ResetWorkbookState();
            }
        }

        private void ThisAddIn_Shutdown(object sender, EventArgs e)
        {
            try
            {
                SessionHelper.OnShutdown();
                if (KCH.K_IsStart)
                {
                    ScriptHost.ScriptEngine.SaveSetting(GetLocalizedString(645488), GetLocalizedString(431520));
                }
                else
                {
                    ScriptHost.ScriptEngine.SaveSetting(GetLocalizedString(645488), "");
                }
                KCH.KCHend();

                if (MultiTabModule.Enabled)
                {
                    MultiTabModule.Enabled = false;
                    try
                    {
                        foreach (MultiTabForm m in MultiTabModule.Forms.Values)
                        {
                            m.Dispose();
                        }
                        MultiTabModule.Forms = null;
                        MultiTabModule.MainForm.Dispose();
                        MultiTabModule.MainForm = null;
                    }
                    catch (Exception)
                    {
                    }
                    try
                    {
                        foreach (NativeWindowListener m in MultiTabModule.Listeners.Values)
                        {
                            m.ReleaseHandle();
                        }
                        MultiTabModule.Listeners = null;
                        MultiTabModule.MainListener.ReleaseHandle();
                        MultiTabModule.MainListener = null;
                    }
                    catch (Exception)
                    {
                    }
                    MultiTabModule.CachedWindow = null;
                    MultiTabModule.CachedItem = null;
                }

                ScriptHost.ScriptEngine.SetTarget(null);
                SetMenuButtonA(null);
                SetMenuButtonB(null);
                SetMenuButtonC(null);
                SetMenuButtonD(null);
                SetMenuButtonE(null);
                ScriptHost.ScriptEngine.CurrentPane = null;
                ScriptHost.ScriptEngine.HideTaskPane(null);
                if (ScriptHost.ScriptEngine.ExcelVersion < 15)
                {
                    ScriptHost.ScriptEngine.SaveSetting(GetLocalizedString(529392), "");
                }
                RefreshTimer.Dispose();
                RefreshTimer = null;
            }
            catch (Exception)
            {
                ScriptHost.ScriptEngine.ResetWorkbookState();
            }
        }

        private void HideSheetButton_Click(Office.CommandBarButton Ctrl, ref bool CancelDefault)
        {
            ScriptHost.ScriptEngine.隐藏工作表();
        }

        private void MenuButton2_Click(Office.CommandBarButton Ctrl, ref bool CancelDefault)
        {
            ScriptHost.ScriptEngine.MenuCommand2();
        }

        private void ExportButton_Click(Office.CommandBarButton Ctrl, ref bool CancelDefault)
        {
            ScriptHost.ScriptEngine.导出表格();
        }

        private void MenuButton4_Click(Office.CommandBarButton Ctrl, ref bool CancelDefault)
        {
            ScriptHost.ScriptEngine.MenuCommand4();
        }

        private void Application_WorkbookNewSheet(Excel.Workbook Wb, object Sh)
        {
            刷新导航();
        }

        private void Application_SheetActivate(object Sh)
        {
            刷新导航();
            KCH.DrawJGD();
        }

        private void Application_ProtectedViewWindowOpen(Excel.ProtectedViewWindow Pvw)
        {
            try
            {
                bool edited = false;
                if (Operators.CompareString(ScriptHost.ScriptEngine.GetSetting(GetLocalizedString(576194)), GetLocalizedString(5774), false) == 0)
                {
                    Pvw.Edit(Missing.Value, Missing.Value);
                    edited = true;
                    string keyName = GetLocalizedString(202350) + ScriptHost.ScriptEngine.ExcelApp.Version + GetLocalizedString(202442);
                    Registry.SetValue(keyName, GetLocalizedString(202504), 1);
                    Registry.SetValue(keyName, GetLocalizedString(202552), 1);
                    Registry.SetValue(keyName, GetLocalizedString(202604), 1);
                }
                if (MultiTabModule.Enabled)
                {
                    if (!edited)
                    {
                        Pvw.Edit(Missing.Value, Missing.Value);
                    }
                    ScriptHost.ScriptEngine.ExcelApp.ActiveWindow.DisplayVerticalScrollBar = true;
                    ScriptHost.ScriptEngine.ExcelApp.ActiveWindow.DisplayHorizontalScrollBar = true;
                    ScriptHost.ScriptEngine.ExcelApp.ActiveWindow.DisplayWorkbookTabs = true;
                }
            }
            catch (Exception)
            {
            }
        }

        private void Application_WorkbookDeactivate(Excel.Workbook Wb)
        {
            KCH.UnShow();
        }

        private void Application_WorkbookActivate(Excel.Workbook Wb)
        {
            KCH.DrawJGD();
        }

        private void Application_WindowResize(Excel.Workbook Wb, Excel.Window Wn)
        {
            try
            {
                if (Wn.WindowState != Excel.XlWindowState.xlMinimized)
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

        internal Microsoft.Office.Tools.CustomTaskPaneCollection CustomTaskPanes
        {
            get
            {
                return customTaskPanes;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                customTaskPanes = value;
            }
        }

        internal Microsoft.Office.Tools.SmartTagCollection VstoSmartTags
        {
            get
            {
                return vstoSmartTags;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                vstoSmartTags = value;
            }
        }

        public Excel.Application Application
        {
            get
            {
                return application;
            }
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        protected override void Initialize()
        {
            base.Initialize();
            SetApplication(base.GetHostItem<Excel.Application>(typeof(Excel.Application), GetLocalizedString(646864)));
            Globals.ThisAddIn = this;
            System.Windows.Forms.Application.EnableVisualStyles();
            InitializeCachedData();
            InitializeControls();
            InitializeComponents();
            InitializeData();
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        protected override void FinishInitialization()
        {
            this.OnStartup();
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        protected override void InitializeDataBindings()
        {
            BeginInitialization();
            BindToData();
            EndInitialization();
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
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

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void InitializeData()
        {
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void BindToData()
        {
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Diagnostics.DebuggerNonUserCode]
        private void StartCaching(string MemberName)
        {
            this.DataHost.StartCaching(this, MemberName);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Diagnostics.DebuggerNonUserCode]
        private void StopCaching(string MemberName)
        {
            this.DataHost.StopCaching(this, MemberName);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Diagnostics.DebuggerNonUserCode]
        private bool IsCached(string MemberName)
        {
            return this.DataHost.IsCached(this, MemberName);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void BeginInitialization()
        {
            this.BeginInit();
            this.CustomTaskPanes.BeginInit();
            this.VstoSmartTags.BeginInit();
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void EndInitialization()
        {
            this.VstoSmartTags.EndInit();
            this.CustomTaskPanes.EndInit();
            this.EndInit();
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void InitializeControls()
        {
            this.CustomTaskPanes = Globals.Factory.CreateCustomTaskPaneCollection(null, null, GetLocalizedString(646890), GetLocalizedString(646890), this);
            this.VstoSmartTags = Globals.Factory.CreateSmartTagCollection(null, null, GetLocalizedString(646924), GetLocalizedString(646924), this);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        private void InitializeComponents()
        {
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Diagnostics.DebuggerNonUserCode]
        private bool NeedsFill(string MemberName)
        {
            return this.DataHost.NeedsFill(this, MemberName);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        [System.Diagnostics.DebuggerNonUserCode]
        [System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")]
        protected override void OnShutdown()
        {
            this.VstoSmartTags.Dispose();
            this.CustomTaskPanes.Dispose();
            base.OnShutdown();
        }
    }
}
