Imports System.ComponentModel
Imports System.Management
Partial Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents RibbonTabItem6 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ToolStripSplitButton4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripMenuItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripMenuItem16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripButton1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OpenFileToolStripMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ExtractFromTextFileToolStripMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ExtractEmailIdsFromWebToolStripMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ToolStripSplitButton2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripMenuItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripMenuItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ToolStripButton9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer6 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem26 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem27 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem28 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ToolStripSplitButton1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker6 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker7 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonItem32 As DevComponents.DotNetBar.ButtonItem
End Class
