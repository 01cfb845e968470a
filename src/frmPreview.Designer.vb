<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents c1PrnDoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents c1Prev As C1.Win.C1Preview.C1PrintPreviewControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreview))
        Me.c1Prev = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.c1PrnDoc = New C1.C1Preview.C1PrintDocument()
        CType(Me.c1Prev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c1Prev.SuspendLayout()
        Me.SuspendLayout()
        '
        'c1Prev
        '
        resources.ApplyResources(Me.c1Prev, "c1Prev")
        Me.c1Prev.ImageSet = C1.Win.C1Preview.ImageSetEnum.Office2007Black
        Me.c1Prev.Name = "c1Prev"
        '
        'c1Prev.PreviewOutlineView
        '
        resources.ApplyResources(Me.c1Prev.PreviewOutlineView, "c1Prev.OutlineView")
        Me.c1Prev.PreviewOutlineView.Name = "OutlineView"
        '
        'c1Prev.PreviewPane
        '
        resources.ApplyResources(Me.c1Prev.PreviewPane, "c1Prev.PreviewPane")
        Me.c1Prev.PreviewPane.BackColor = System.Drawing.Color.White
        Me.c1Prev.PreviewPane.Document = Me.c1PrnDoc
        Me.c1Prev.PreviewPane.IntegrateExternalTools = True
        Me.c1Prev.PreviewPane.TrackMousePosition = True
        '
        'c1Prev.PreviewTextSearchPanel
        '
        resources.ApplyResources(Me.c1Prev.PreviewTextSearchPanel, "c1Prev.PreviewTextSearchPanel")
        Me.c1Prev.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(180, 240)
        Me.c1Prev.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        '
        'c1Prev.PreviewThumbnailView
        '
        resources.ApplyResources(Me.c1Prev.PreviewThumbnailView, "c1Prev.ThumbnailView")
        Me.c1Prev.PreviewThumbnailView.Name = "ThumbnailView"
        Me.c1Prev.PreviewThumbnailView.UseImageAsThumbnail = False
        '
        'c1Prev.ToolBars.File.Open
        '
        Me.c1Prev.ToolBars.File.Open.AccessibleDescription = resources.GetString("c1Prev.ToolBars.File.Open.AccessibleDescription")
        Me.c1Prev.ToolBars.File.Open.AccessibleName = resources.GetString("c1Prev.ToolBars.File.Open.AccessibleName")
        Me.c1Prev.ToolBars.File.Open.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.File.Open.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.File.Open.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.File.Open.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Open.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.File.Open.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.File.Open.Enabled = CType(resources.GetObject("c1Prev.ToolBars.File.Open.Enabled"), Boolean)
        Me.c1Prev.ToolBars.File.Open.Image = CType(resources.GetObject("c1Prev.ToolBars.File.Open.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Open.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Open.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Open.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.File.Open.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.File.Open.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.File.Open.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.File.Open.Name = "btnFileOpen"
        Me.c1Prev.ToolBars.File.Open.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.File.Open.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.File.Open.Size = CType(resources.GetObject("c1Prev.ToolBars.File.Open.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.File.Open.Tag = "C1PreviewActionEnum.FileOpen"
        Me.c1Prev.ToolBars.File.Open.Text = resources.GetString("c1Prev.ToolBars.File.Open.Text")
        Me.c1Prev.ToolBars.File.Open.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Open.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Open.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.File.Open.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.File.Open.ToolTipText = resources.GetString("c1Prev.ToolBars.File.Open.ToolTipText")
        '
        'c1Prev.ToolBars.File.PageSetup
        '
        Me.c1Prev.ToolBars.File.PageSetup.AccessibleDescription = resources.GetString("c1Prev.ToolBars.File.PageSetup.AccessibleDescription")
        Me.c1Prev.ToolBars.File.PageSetup.AccessibleName = resources.GetString("c1Prev.ToolBars.File.PageSetup.AccessibleName")
        Me.c1Prev.ToolBars.File.PageSetup.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.File.PageSetup.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.PageSetup.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.File.PageSetup.Enabled = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.Enabled"), Boolean)
        Me.c1Prev.ToolBars.File.PageSetup.Image = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.PageSetup.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.PageSetup.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.File.PageSetup.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.File.PageSetup.Name = "btnPageSetup"
        Me.c1Prev.ToolBars.File.PageSetup.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.File.PageSetup.Size = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.File.PageSetup.Tag = "C1PreviewActionEnum.PageSetup"
        Me.c1Prev.ToolBars.File.PageSetup.Text = resources.GetString("c1Prev.ToolBars.File.PageSetup.Text")
        Me.c1Prev.ToolBars.File.PageSetup.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.PageSetup.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.File.PageSetup.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.File.PageSetup.ToolTipText = resources.GetString("c1Prev.ToolBars.File.PageSetup.ToolTipText")
        '
        'c1Prev.ToolBars.File.Print
        '
        Me.c1Prev.ToolBars.File.Print.AccessibleDescription = resources.GetString("c1Prev.ToolBars.File.Print.AccessibleDescription")
        Me.c1Prev.ToolBars.File.Print.AccessibleName = resources.GetString("c1Prev.ToolBars.File.Print.AccessibleName")
        Me.c1Prev.ToolBars.File.Print.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.File.Print.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.File.Print.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.File.Print.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Print.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.File.Print.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.File.Print.Enabled = CType(resources.GetObject("c1Prev.ToolBars.File.Print.Enabled"), Boolean)
        Me.c1Prev.ToolBars.File.Print.Image = CType(resources.GetObject("c1Prev.ToolBars.File.Print.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Print.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Print.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Print.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.File.Print.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.File.Print.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.File.Print.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.File.Print.Name = "btnPrint"
        Me.c1Prev.ToolBars.File.Print.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.File.Print.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.File.Print.Size = CType(resources.GetObject("c1Prev.ToolBars.File.Print.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.File.Print.Tag = "C1PreviewActionEnum.Print"
        Me.c1Prev.ToolBars.File.Print.Text = resources.GetString("c1Prev.ToolBars.File.Print.Text")
        Me.c1Prev.ToolBars.File.Print.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Print.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Print.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.File.Print.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.File.Print.ToolTipText = resources.GetString("c1Prev.ToolBars.File.Print.ToolTipText")
        '
        'c1Prev.ToolBars.File.Reflow
        '
        Me.c1Prev.ToolBars.File.Reflow.AccessibleDescription = resources.GetString("c1Prev.ToolBars.File.Reflow.AccessibleDescription")
        Me.c1Prev.ToolBars.File.Reflow.AccessibleName = resources.GetString("c1Prev.ToolBars.File.Reflow.AccessibleName")
        Me.c1Prev.ToolBars.File.Reflow.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.File.Reflow.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Reflow.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.File.Reflow.Enabled = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.Enabled"), Boolean)
        Me.c1Prev.ToolBars.File.Reflow.Image = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Reflow.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Reflow.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.File.Reflow.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.File.Reflow.Name = "btnReflow"
        Me.c1Prev.ToolBars.File.Reflow.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.File.Reflow.Size = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.File.Reflow.Tag = "C1PreviewActionEnum.Reflow"
        Me.c1Prev.ToolBars.File.Reflow.Text = resources.GetString("c1Prev.ToolBars.File.Reflow.Text")
        Me.c1Prev.ToolBars.File.Reflow.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Reflow.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.File.Reflow.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.File.Reflow.ToolTipText = resources.GetString("c1Prev.ToolBars.File.Reflow.ToolTipText")
        '
        'c1Prev.ToolBars.File.Save
        '
        Me.c1Prev.ToolBars.File.Save.AccessibleDescription = resources.GetString("c1Prev.ToolBars.File.Save.AccessibleDescription")
        Me.c1Prev.ToolBars.File.Save.AccessibleName = resources.GetString("c1Prev.ToolBars.File.Save.AccessibleName")
        Me.c1Prev.ToolBars.File.Save.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.File.Save.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.File.Save.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.File.Save.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Save.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.File.Save.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.File.Save.Enabled = CType(resources.GetObject("c1Prev.ToolBars.File.Save.Enabled"), Boolean)
        Me.c1Prev.ToolBars.File.Save.Image = CType(resources.GetObject("c1Prev.ToolBars.File.Save.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.File.Save.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Save.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Save.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.File.Save.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.File.Save.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.File.Save.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.File.Save.Name = "btnFileSave"
        Me.c1Prev.ToolBars.File.Save.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.File.Save.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.File.Save.Size = CType(resources.GetObject("c1Prev.ToolBars.File.Save.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.File.Save.Tag = "C1PreviewActionEnum.FileSave"
        Me.c1Prev.ToolBars.File.Save.Text = resources.GetString("c1Prev.ToolBars.File.Save.Text")
        Me.c1Prev.ToolBars.File.Save.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.File.Save.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.File.Save.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.File.Save.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.File.Save.ToolTipText = resources.GetString("c1Prev.ToolBars.File.Save.ToolTipText")
        '
        'c1Prev.ToolBars.Navigation.GoFirst
        '
        Me.c1Prev.ToolBars.Navigation.GoFirst.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Navigation.GoFirst.AccessibleDescription")
        Me.c1Prev.ToolBars.Navigation.GoFirst.AccessibleName = resources.GetString("c1Prev.ToolBars.Navigation.GoFirst.AccessibleName")
        Me.c1Prev.ToolBars.Navigation.GoFirst.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoFirst.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoFirst.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Navigation.GoFirst.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoFirst.Image = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoFirst.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoFirst.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Navigation.GoFirst.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Navigation.GoFirst.Name = "btnGoFirst"
        Me.c1Prev.ToolBars.Navigation.GoFirst.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoFirst.Size = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Navigation.GoFirst.Tag = "C1PreviewActionEnum.GoFirst"
        Me.c1Prev.ToolBars.Navigation.GoFirst.Text = resources.GetString("c1Prev.ToolBars.Navigation.GoFirst.Text")
        Me.c1Prev.ToolBars.Navigation.GoFirst.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoFirst.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoFirst.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Navigation.GoFirst.ToolTipText = resources.GetString("c1Prev.ToolBars.Navigation.GoFirst.ToolTipText")
        '
        'c1Prev.ToolBars.Navigation.GoLast
        '
        Me.c1Prev.ToolBars.Navigation.GoLast.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Navigation.GoLast.AccessibleDescription")
        Me.c1Prev.ToolBars.Navigation.GoLast.AccessibleName = resources.GetString("c1Prev.ToolBars.Navigation.GoLast.AccessibleName")
        Me.c1Prev.ToolBars.Navigation.GoLast.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoLast.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoLast.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Navigation.GoLast.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoLast.Image = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoLast.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoLast.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Navigation.GoLast.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Navigation.GoLast.Name = "btnGoLast"
        Me.c1Prev.ToolBars.Navigation.GoLast.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoLast.Size = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Navigation.GoLast.Tag = "C1PreviewActionEnum.GoLast"
        Me.c1Prev.ToolBars.Navigation.GoLast.Text = resources.GetString("c1Prev.ToolBars.Navigation.GoLast.Text")
        Me.c1Prev.ToolBars.Navigation.GoLast.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoLast.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoLast.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Navigation.GoLast.ToolTipText = resources.GetString("c1Prev.ToolBars.Navigation.GoLast.ToolTipText")
        '
        'c1Prev.ToolBars.Navigation.GoNext
        '
        Me.c1Prev.ToolBars.Navigation.GoNext.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Navigation.GoNext.AccessibleDescription")
        Me.c1Prev.ToolBars.Navigation.GoNext.AccessibleName = resources.GetString("c1Prev.ToolBars.Navigation.GoNext.AccessibleName")
        Me.c1Prev.ToolBars.Navigation.GoNext.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoNext.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoNext.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Navigation.GoNext.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoNext.Image = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoNext.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoNext.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Navigation.GoNext.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Navigation.GoNext.Name = "btnGoNext"
        Me.c1Prev.ToolBars.Navigation.GoNext.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoNext.Size = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Navigation.GoNext.Tag = "C1PreviewActionEnum.GoNext"
        Me.c1Prev.ToolBars.Navigation.GoNext.Text = resources.GetString("c1Prev.ToolBars.Navigation.GoNext.Text")
        Me.c1Prev.ToolBars.Navigation.GoNext.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoNext.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoNext.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Navigation.GoNext.ToolTipText = resources.GetString("c1Prev.ToolBars.Navigation.GoNext.ToolTipText")
        '
        'c1Prev.ToolBars.Navigation.GoPrev
        '
        Me.c1Prev.ToolBars.Navigation.GoPrev.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Navigation.GoPrev.AccessibleDescription")
        Me.c1Prev.ToolBars.Navigation.GoPrev.AccessibleName = resources.GetString("c1Prev.ToolBars.Navigation.GoPrev.AccessibleName")
        Me.c1Prev.ToolBars.Navigation.GoPrev.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoPrev.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoPrev.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Navigation.GoPrev.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoPrev.Image = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.GoPrev.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoPrev.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Navigation.GoPrev.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Navigation.GoPrev.Name = "btnGoPrev"
        Me.c1Prev.ToolBars.Navigation.GoPrev.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Navigation.GoPrev.Size = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Navigation.GoPrev.Tag = "C1PreviewActionEnum.GoPrev"
        Me.c1Prev.ToolBars.Navigation.GoPrev.Text = resources.GetString("c1Prev.ToolBars.Navigation.GoPrev.Text")
        Me.c1Prev.ToolBars.Navigation.GoPrev.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.GoPrev.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Navigation.GoPrev.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Navigation.GoPrev.ToolTipText = resources.GetString("c1Prev.ToolBars.Navigation.GoPrev.ToolTipText")
        '
        'c1Prev.ToolBars.Navigation.HistoryNext
        '
        Me.c1Prev.ToolBars.Navigation.HistoryNext.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Navigation.HistoryNext.AccessibleDescription")
        Me.c1Prev.ToolBars.Navigation.HistoryNext.AccessibleName = resources.GetString("c1Prev.ToolBars.Navigation.HistoryNext.AccessibleName")
        Me.c1Prev.ToolBars.Navigation.HistoryNext.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.Image = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.Name = "btnHistoryNext"
        Me.c1Prev.ToolBars.Navigation.HistoryNext.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.Size = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.Tag = "C1PreviewActionEnum.HistoryNext"
        Me.c1Prev.ToolBars.Navigation.HistoryNext.Text = resources.GetString("c1Prev.ToolBars.Navigation.HistoryNext.Text")
        Me.c1Prev.ToolBars.Navigation.HistoryNext.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryNext.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Navigation.HistoryNext.ToolTipText = resources.GetString("c1Prev.ToolBars.Navigation.HistoryNext.ToolTipText")
        '
        'c1Prev.ToolBars.Navigation.HistoryPrev
        '
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Navigation.HistoryPrev.AccessibleDescription")
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.AccessibleName = resources.GetString("c1Prev.ToolBars.Navigation.HistoryPrev.AccessibleName")
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.Image = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.Name = "btnHistoryPrev"
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.Size = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.Tag = "C1PreviewActionEnum.HistoryPrev"
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.Text = resources.GetString("c1Prev.ToolBars.Navigation.HistoryPrev.Text")
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Navigation.HistoryPrev.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Navigation.HistoryPrev.ToolTipText = resources.GetString("c1Prev.ToolBars.Navigation.HistoryPrev.ToolTipText")
        Me.c1Prev.ToolBars.Navigation.ToolTipPageNo = Nothing
        '
        'c1Prev.ToolBars.Page.Continuous
        '
        Me.c1Prev.ToolBars.Page.Continuous.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Page.Continuous.AccessibleDescription")
        Me.c1Prev.ToolBars.Page.Continuous.AccessibleName = resources.GetString("c1Prev.ToolBars.Page.Continuous.AccessibleName")
        Me.c1Prev.ToolBars.Page.Continuous.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Page.Continuous.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.Continuous.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Page.Continuous.Checked = True
        Me.c1Prev.ToolBars.Page.Continuous.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c1Prev.ToolBars.Page.Continuous.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Page.Continuous.Image = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.Continuous.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.Continuous.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Page.Continuous.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Page.Continuous.Name = "btnPageContinuous"
        Me.c1Prev.ToolBars.Page.Continuous.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Page.Continuous.Size = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Page.Continuous.Tag = "C1PreviewActionEnum.PageContinuous"
        Me.c1Prev.ToolBars.Page.Continuous.Text = resources.GetString("c1Prev.ToolBars.Page.Continuous.Text")
        Me.c1Prev.ToolBars.Page.Continuous.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.Continuous.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Page.Continuous.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Page.Continuous.ToolTipText = resources.GetString("c1Prev.ToolBars.Page.Continuous.ToolTipText")
        '
        'c1Prev.ToolBars.Page.Facing
        '
        Me.c1Prev.ToolBars.Page.Facing.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Page.Facing.AccessibleDescription")
        Me.c1Prev.ToolBars.Page.Facing.AccessibleName = resources.GetString("c1Prev.ToolBars.Page.Facing.AccessibleName")
        Me.c1Prev.ToolBars.Page.Facing.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Page.Facing.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.Facing.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Page.Facing.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Page.Facing.Image = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.Facing.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.Facing.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Page.Facing.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Page.Facing.Name = "btnPageFacing"
        Me.c1Prev.ToolBars.Page.Facing.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Page.Facing.Size = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Page.Facing.Tag = "C1PreviewActionEnum.PageFacing"
        Me.c1Prev.ToolBars.Page.Facing.Text = resources.GetString("c1Prev.ToolBars.Page.Facing.Text")
        Me.c1Prev.ToolBars.Page.Facing.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.Facing.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Page.Facing.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Page.Facing.ToolTipText = resources.GetString("c1Prev.ToolBars.Page.Facing.ToolTipText")
        '
        'c1Prev.ToolBars.Page.FacingContinuous
        '
        Me.c1Prev.ToolBars.Page.FacingContinuous.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Page.FacingContinuous.AccessibleDescription")
        Me.c1Prev.ToolBars.Page.FacingContinuous.AccessibleName = resources.GetString("c1Prev.ToolBars.Page.FacingContinuous.AccessibleName")
        Me.c1Prev.ToolBars.Page.FacingContinuous.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Page.FacingContinuous.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.FacingContinuous.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Page.FacingContinuous.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Page.FacingContinuous.Image = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.FacingContinuous.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.FacingContinuous.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Page.FacingContinuous.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Page.FacingContinuous.Name = "btnPageFacingContinuous"
        Me.c1Prev.ToolBars.Page.FacingContinuous.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Page.FacingContinuous.Size = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Page.FacingContinuous.Tag = "C1PreviewActionEnum.PageFacingContinuous"
        Me.c1Prev.ToolBars.Page.FacingContinuous.Text = resources.GetString("c1Prev.ToolBars.Page.FacingContinuous.Text")
        Me.c1Prev.ToolBars.Page.FacingContinuous.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.FacingContinuous.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Page.FacingContinuous.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Page.FacingContinuous.ToolTipText = resources.GetString("c1Prev.ToolBars.Page.FacingContinuous.ToolTipText")
        '
        'c1Prev.ToolBars.Page.Single
        '
        Me.c1Prev.ToolBars.Page.Single.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Page.Single.AccessibleDescription")
        Me.c1Prev.ToolBars.Page.Single.AccessibleName = resources.GetString("c1Prev.ToolBars.Page.Single.AccessibleName")
        Me.c1Prev.ToolBars.Page.Single.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Page.Single.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.Single.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Page.Single.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Page.Single.Image = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Page.Single.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.Single.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Page.Single.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Page.Single.Name = "btnPageSingle"
        Me.c1Prev.ToolBars.Page.Single.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Page.Single.Size = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Page.Single.Tag = "C1PreviewActionEnum.PageSingle"
        Me.c1Prev.ToolBars.Page.Single.Text = resources.GetString("c1Prev.ToolBars.Page.Single.Text")
        Me.c1Prev.ToolBars.Page.Single.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Page.Single.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Page.Single.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Page.Single.ToolTipText = resources.GetString("c1Prev.ToolBars.Page.Single.ToolTipText")
        '
        'c1Prev.ToolBars.Text.Find
        '
        Me.c1Prev.ToolBars.Text.Find.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Text.Find.AccessibleDescription")
        Me.c1Prev.ToolBars.Text.Find.AccessibleName = resources.GetString("c1Prev.ToolBars.Text.Find.AccessibleName")
        Me.c1Prev.ToolBars.Text.Find.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Text.Find.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Text.Find.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Text.Find.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Text.Find.Image = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Text.Find.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Text.Find.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Text.Find.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Text.Find.Name = "btnFind"
        Me.c1Prev.ToolBars.Text.Find.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Text.Find.Size = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Text.Find.Tag = "C1PreviewActionEnum.Find"
        Me.c1Prev.ToolBars.Text.Find.Text = resources.GetString("c1Prev.ToolBars.Text.Find.Text")
        Me.c1Prev.ToolBars.Text.Find.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Text.Find.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Text.Find.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Text.Find.ToolTipText = resources.GetString("c1Prev.ToolBars.Text.Find.ToolTipText")
        '
        'c1Prev.ToolBars.Text.Hand
        '
        Me.c1Prev.ToolBars.Text.Hand.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Text.Hand.AccessibleDescription")
        Me.c1Prev.ToolBars.Text.Hand.AccessibleName = resources.GetString("c1Prev.ToolBars.Text.Hand.AccessibleName")
        Me.c1Prev.ToolBars.Text.Hand.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Text.Hand.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Text.Hand.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Text.Hand.Checked = True
        Me.c1Prev.ToolBars.Text.Hand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c1Prev.ToolBars.Text.Hand.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Text.Hand.Image = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Text.Hand.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Text.Hand.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Text.Hand.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Text.Hand.Name = "btnHandTool"
        Me.c1Prev.ToolBars.Text.Hand.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Text.Hand.Size = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Text.Hand.Tag = "C1PreviewActionEnum.HandTool"
        Me.c1Prev.ToolBars.Text.Hand.Text = resources.GetString("c1Prev.ToolBars.Text.Hand.Text")
        Me.c1Prev.ToolBars.Text.Hand.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Text.Hand.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Text.Hand.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Text.Hand.ToolTipText = resources.GetString("c1Prev.ToolBars.Text.Hand.ToolTipText")
        '
        'c1Prev.ToolBars.Text.SelectText
        '
        Me.c1Prev.ToolBars.Text.SelectText.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Text.SelectText.AccessibleDescription")
        Me.c1Prev.ToolBars.Text.SelectText.AccessibleName = resources.GetString("c1Prev.ToolBars.Text.SelectText.AccessibleName")
        Me.c1Prev.ToolBars.Text.SelectText.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Text.SelectText.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Text.SelectText.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Text.SelectText.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Text.SelectText.Image = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Text.SelectText.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Text.SelectText.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Text.SelectText.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Text.SelectText.Name = "btnSelectTextTool"
        Me.c1Prev.ToolBars.Text.SelectText.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Text.SelectText.Size = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Text.SelectText.Tag = "C1PreviewActionEnum.SelectTextTool"
        Me.c1Prev.ToolBars.Text.SelectText.Text = resources.GetString("c1Prev.ToolBars.Text.SelectText.Text")
        Me.c1Prev.ToolBars.Text.SelectText.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Text.SelectText.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Text.SelectText.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Text.SelectText.ToolTipText = resources.GetString("c1Prev.ToolBars.Text.SelectText.ToolTipText")
        '
        'c1Prev.ToolBars.Zoom
        '
        Me.c1Prev.ToolBars.Zoom.ToolTipZoomFactor = Nothing
        '
        'c1Prev.ToolBars.Zoom.ZoomIn
        '
        Me.c1Prev.ToolBars.Zoom.ZoomIn.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Zoom.ZoomIn.AccessibleDescription")
        Me.c1Prev.ToolBars.Zoom.ZoomIn.AccessibleName = resources.GetString("c1Prev.ToolBars.Zoom.ZoomIn.AccessibleName")
        Me.c1Prev.ToolBars.Zoom.ZoomIn.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.Image = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.Name = "btnZoomIn"
        Me.c1Prev.ToolBars.Zoom.ZoomIn.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.Size = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.Tag = "C1PreviewActionEnum.ZoomIn"
        Me.c1Prev.ToolBars.Zoom.ZoomIn.Text = resources.GetString("c1Prev.ToolBars.Zoom.ZoomIn.Text")
        Me.c1Prev.ToolBars.Zoom.ZoomIn.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomIn.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Zoom.ZoomIn.ToolTipText = resources.GetString("c1Prev.ToolBars.Zoom.ZoomIn.ToolTipText")
        '
        'c1Prev.ToolBars.Zoom.ZoomOut
        '
        Me.c1Prev.ToolBars.Zoom.ZoomOut.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Zoom.ZoomOut.AccessibleDescription")
        Me.c1Prev.ToolBars.Zoom.ZoomOut.AccessibleName = resources.GetString("c1Prev.ToolBars.Zoom.ZoomOut.AccessibleName")
        Me.c1Prev.ToolBars.Zoom.ZoomOut.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.Image = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.Name = "btnZoomOut"
        Me.c1Prev.ToolBars.Zoom.ZoomOut.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.Size = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.Tag = "C1PreviewActionEnum.ZoomOut"
        Me.c1Prev.ToolBars.Zoom.ZoomOut.Text = resources.GetString("c1Prev.ToolBars.Zoom.ZoomOut.Text")
        Me.c1Prev.ToolBars.Zoom.ZoomOut.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomOut.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Zoom.ZoomOut.ToolTipText = resources.GetString("c1Prev.ToolBars.Zoom.ZoomOut.ToolTipText")
        '
        'c1Prev.ToolBars.Zoom.ZoomTool
        '
        Me.c1Prev.ToolBars.Zoom.ZoomTool.AccessibleDescription = resources.GetString("c1Prev.ToolBars.Zoom.ZoomTool.AccessibleDescription")
        Me.c1Prev.ToolBars.Zoom.ZoomTool.AccessibleName = resources.GetString("c1Prev.ToolBars.Zoom.ZoomTool.AccessibleName")
        Me.c1Prev.ToolBars.Zoom.ZoomTool.AutoSize = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.AutoSize"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.BackgroundImage = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.BackgroundImage"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.BackgroundImageLayout = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c1Prev.ToolBars.Zoom.ZoomInTool, Me.c1Prev.ToolBars.Zoom.ZoomOutTool})
        Me.c1Prev.ToolBars.Zoom.ZoomTool.Enabled = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.Enabled"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.Image = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.Image"), System.Drawing.Image)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.ImageAlign = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.ImageAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.ImageScaling = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.ImageScaling"), System.Windows.Forms.ToolStripItemImageScaling)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.ImageTransparentColor = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.ImageTransparentColor"), System.Drawing.Color)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.Name = "btnZoomTool"
        Me.c1Prev.ToolBars.Zoom.ZoomTool.RightToLeftAutoMirrorImage = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.RightToLeftAutoMirrorImage"), Boolean)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.Size = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.Size"), System.Drawing.Size)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.Tag = "C1PreviewActionEnum.ZoomInTool"
        Me.c1Prev.ToolBars.Zoom.ZoomTool.Text = resources.GetString("c1Prev.ToolBars.Zoom.ZoomTool.Text")
        Me.c1Prev.ToolBars.Zoom.ZoomTool.TextAlign = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.TextAlign"), System.Drawing.ContentAlignment)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.TextImageRelation = CType(resources.GetObject("c1Prev.ToolBars.Zoom.ZoomTool.TextImageRelation"), System.Windows.Forms.TextImageRelation)
        Me.c1Prev.ToolBars.Zoom.ZoomTool.ToolTipText = resources.GetString("c1Prev.ToolBars.Zoom.ZoomTool.ToolTipText")
        '
        'c1PrnDoc
        '
        Me.c1PrnDoc.DefaultUnit = C1.C1Preview.UnitTypeEnum.Cm
        Me.c1PrnDoc.DocumentInfo.Author = Global.Peysanj.mdlFuncs.LicenseHolder
        Me.c1PrnDoc.DocumentInfo.Comment = "Created by PEYSANJ " & My.Application.Info.Version.ToString
        Me.c1PrnDoc.DocumentInfo.Company = Global.Peysanj.mdlFuncs.myProject.getCustomerCompany()
        Me.c1PrnDoc.DocumentInfo.Creator = "Example Labs"
        Me.c1PrnDoc.DocumentInfo.Producer = "PEYSANJ"
        Me.c1PrnDoc.PageLayouts.Default.PageSettings = New C1.C1Preview.C1PageSettings(False, System.Drawing.Printing.PaperKind.Letter, False, "1in", "1in", "1in", "1in", System.Drawing.Printing.PaperSourceKind.Upper, 0, Nothing, System.Drawing.Printing.PrinterResolutionKind.Custom, 0, 0)
        Me.c1PrnDoc.TagsInputDialogClass = Nothing
        '
        'frmPreview
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.c1Prev)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreview"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.c1Prev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c1Prev.ResumeLayout(False)
        Me.c1Prev.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
