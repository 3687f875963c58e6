' Stand-in for VS2015BlueTheme of the DockPanelSuite theme package ThemeVS2015, which no registry
' serves. It takes the factories of the library's built-in theme, so that DockContent.Show accepts
' it, and replaces the auto-hide strip by an invisible one, because the stock strip covers the
' panes docked at the right on Mono.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.WeifenLuo.WinFormsUI.Docking

    Public Class VS2015BlueTheme
        Inherits ThemeBase

        Public Sub New()
            Dim Standard As DockPanelExtender = New DockPanel().Theme.Extender
            Extender.AutoHideStripFactory = New UnsichtbarerAutoHideStripFactory
            Extender.AutoHideWindowFactory = Standard.AutoHideWindowFactory
            Extender.WindowSplitterControlFactory = Standard.WindowSplitterControlFactory
            Extender.DockWindowFactory = Standard.DockWindowFactory
            Extender.DockPaneSplitterControlFactory = Standard.DockPaneSplitterControlFactory
            Extender.DockPaneCaptionFactory = Standard.DockPaneCaptionFactory
            Extender.DockPaneStripFactory = Standard.DockPaneStripFactory
            Extender.DockIndicatorFactory = Standard.DockIndicatorFactory
            Extender.DockOutlineFactory = Standard.DockOutlineFactory
            Extender.PaneIndicatorFactory = Standard.PaneIndicatorFactory
            Extender.PanelIndicatorFactory = Standard.PanelIndicatorFactory
        End Sub

        Private Class UnsichtbarerAutoHideStripFactory
            Implements DockPanelExtender.IAutoHideStripFactory

            Public Function CreateAutoHideStrip(panel As DockPanel) As AutoHideStripBase Implements DockPanelExtender.IAutoHideStripFactory.CreateAutoHideStrip
                Return New UnsichtbarerAutoHideStrip(panel)
            End Function
        End Class

        Private Class UnsichtbarerAutoHideStrip
            Inherits AutoHideStripBase

            Public Sub New(panel As DockPanel)
                MyBase.New(panel)
                Visible = False
            End Sub

            Protected Overrides Function GetTabBounds(tab As Tab) As Rectangle
                Return Rectangle.Empty
            End Function

            Protected Overrides Function HitTest(point As Point) As IDockContent
                Return Nothing
            End Function

            Protected Overrides Function MeasureHeight() As Integer
                Return 0
            End Function
        End Class
    End Class

End Namespace
