' Registers the form as a Win32 clipboard viewer when it is built, and turns clipboard-change
' messages in WndProc into a private event handled by ClipBoardChanged. That handler enables or
' disables each paste command in the main menu, toolbar and popup menu. It decides from the
' clipboard formats, whether an image control is active and whether that control has a selected
' area. WndProc also passes each notification to the next viewer in the chain and relinks the
' chain when a viewer leaves. The rest declares form-wide state: docked tool windows and their
' remembered dock states, active document objects, tool switch settings, dialog paths and keyboard
' shortcuts.
Imports PosIpCtl_2010
Imports PosIpCtl_2010.CtlPPPImager
Imports Telerik.WinControls.UI.Docking

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


#Region "Clipboard functions declarations"

    ''' <summary>
    ''' Raised only from WndProc on WM_DRAWCLIPBOARD; the constructor attaches ClipBoardChanged to
    ''' it, so each clipboard change refreshes the paste commands.
    ''' </summary>
    Private Event OnClipboardChanged As OnClipboardChangedEventHandler
    ''' <summary>
    ''' Next window in the clipboard viewer chain, as returned by SetClipboardViewer; WndProc
    ''' forwards messages to it and replaces it when WM_CHANGECBCHAIN reports that window leaving.
    ''' </summary>
    Private mNextClipBoardViewerHWnd As IntPtr


    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Runs after InitializeComponent so the controls exist; reading Me.Handle creates the
        ' window handle that Windows needs to register the viewer.
        mNextClipBoardViewerHWnd = SetClipboardViewer(Me.Handle)
        AddHandler OnClipboardChanged, AddressOf ClipBoardChanged

    End Sub


    Sub ClipBoardChanged()
        Dim data As IDataObject
        ' GetDataObject can return Nothing; the empty DataObject fallback makes every
        ' GetDataPresent check below false, so all paste commands end up disabled.
        data = If(Clipboard.GetDataObject(), New DataObject)
        ' Or does not short-circuit, so all three format checks run; any one of bitmap, text or
        ' RTF enables the plain Paste items.
        If data.GetDataPresent(DataFormats.Bitmap) Or data.GetDataPresent(DataFormats.Text) Or data.GetDataPresent(DataFormats.Rtf) Then
            MenuPaste.Enabled = True
            Me.RadMenuPUPaste.Enabled = True
        Else
            MenuPaste.Enabled = False
            Me.RadMenuPUPaste.Enabled = False
        End If

        ' Pasting as a new image needs bitmap data; text or RTF alone leaves these items disabled.
        If data.GetDataPresent(DataFormats.Bitmap) Then
            TSBtnPasteAsNewImage.Enabled = True
            MenuPasteAsNewImage.Enabled = True
            Me.RadMenuPUPasteAsNewImage.Enabled = True
        Else
            TSBtnPasteAsNewImage.Enabled = False
            MenuPasteAsNewImage.Enabled = False
            Me.RadMenuPUPasteAsNewImage.Enabled = False
        End If

        ' Stays False when no image is active, so the selected-area paste items cannot be enabled
        ' without an image.
        Dim l_HasSelectArea As Boolean = False
        If Me.ActiveCtlPPPImage IsNot Nothing Then
            l_HasSelectArea = Me.ActiveCtlPPPImage.SelectedArea
        End If
        If data.GetDataPresent(DataFormats.Bitmap) Or data.GetDataPresent(DataFormats.Text) Or data.GetDataPresent(DataFormats.Rtf) Then
            ' True And x reduces to whether an image control is active: with text on the clipboard
            ' but no open image, all the paste-into items stay disabled.
            TSBtnPasteIntoCurrentImage.Enabled = (True And (Me.ActiveCtlPPPImage IsNot Nothing))
            MenuPasteAsNewOutlineSelection.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            MenuPasteIntoCurrentImage.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            ' Pasting into the selected area needs an active image, clipboard data and a selected
            ' area on that image.
            MenuPasteIntoCurrentSelectedArea.Enabled = TSBtnPasteIntoCurrentImage.Enabled And l_HasSelectArea

            RadMenuPUPastePasteasNewAreaSelection.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            RadMenuPUPasteIntoCurrentImage.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            RadMenuPUPastePasteIntoCurrentSelectedArea.Enabled = TSBtnPasteIntoCurrentImage.Enabled And l_HasSelectArea

        Else
            ' False And anything is False, so in this branch every dependent item below is
            ' disabled, whatever the selection state.
            TSBtnPasteIntoCurrentImage.Enabled = (False And (Me.ActiveCtlPPPImage IsNot Nothing))
            MenuPasteAsNewOutlineSelection.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            MenuPasteIntoCurrentImage.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            MenuPasteIntoCurrentSelectedArea.Enabled = TSBtnPasteIntoCurrentImage.Enabled And l_HasSelectArea

            RadMenuPUPastePasteasNewAreaSelection.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            RadMenuPUPasteIntoCurrentImage.Enabled = TSBtnPasteIntoCurrentImage.Enabled
            RadMenuPUPastePasteIntoCurrentSelectedArea.Enabled = TSBtnPasteIntoCurrentImage.Enabled And l_HasSelectArea

        End If

        ' Both items start disabled and are enabled only when the clipboard holds a bitmap and the
        ' copy helper buffer holds a blended style.
        MenuPasteAsCurrentObjectsProperties.Enabled = False
        RadMenuPUPasteAsCurrentObjectsStyleEffects.Enabled = False
        If data.GetDataPresent(DataFormats.Bitmap) Then
            ' The bitmap is read only to be released at once; only the presence of bitmap data
            ' matters here.
            Dim sharedBmp As Bitmap = CType(data.GetData(DataFormats.Bitmap), Bitmap)
            If sharedBmp IsNot Nothing Then sharedBmp.Dispose()
            If Glbl_CopyHelpBuffer IsNot Nothing Then
                Select Case Glbl_CopyHelpBuffer.HelperStoredDataType
                    ' With a stored blended style, the paste-properties items also require an
                    ' active image; any other stored data type disables them.
                    Case CopyHelperDataType.PITBlendedStyle
                        MenuPasteAsCurrentObjectsProperties.Enabled = (True And (Me.ActiveCtlPPPImage IsNot Nothing))
                        RadMenuPUPasteAsCurrentObjectsStyleEffects.Enabled = MenuPasteAsCurrentObjectsProperties.Enabled

                    Case Else
                        MenuPasteAsCurrentObjectsProperties.Enabled = False
                        RadMenuPUPasteAsCurrentObjectsStyleEffects.Enabled = False

                End Select
            End If

        End If

    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            ' Raises the event first and then passes the message on, so viewers further down the
            ' chain are notified as well.
            Case WM_DRAWCLIPBOARD
                RaiseEvent OnClipboardChanged()
                SendMessage(mNextClipBoardViewerHWnd, m.Msg, m.WParam, m.LParam)
            ' WParam is the viewer being removed and LParam the viewer after it; if the removed
            ' one is our next link, we jump to LParam, otherwise the message travels on down the
            ' chain.
            Case WM_CHANGECBCHAIN
                If m.WParam.Equals(mNextClipBoardViewerHWnd) Then
                    mNextClipBoardViewerHWnd = m.LParam
                Else
                    SendMessage(mNextClipBoardViewerHWnd, m.Msg, m.WParam, m.LParam)
                End If
        End Select
        ' The base handler runs for every message, including the two clipboard messages handled
        ' above.
        MyBase.WndProc(m)
    End Sub

#End Region  'Clipboard functions



    ''' <summary>
    ''' Declared WithEvents so that Handles clauses on this form can attach to the popup selectors'
    ''' events.
    ''' </summary>
    Private WithEvents TSBtnSelectAreaPath As CtlPosPopupVectorPathSelect
    Private WithEvents TSBtnShapePath As CtlPosPopupVectorPathSelect
    Private WithEvents TSBtnCustomBrushShape As CtlPosPopupBrushShapeSelect

#Region "Create tools windows"  'This is regions to place misc. must declarations.

    ''' <summary>
    ''' Created along with the form, so the tool windows exist before any docking code runs.
    ''' </summary>
    Private WithEvents toolLayers As New ToolWindow
    Private WithEvents toolStylePicker As New ToolWindow
    Private WithEvents toolHistory As New ToolWindow
    Private WithEvents toolActionCommands As New ToolWindow

    'Must variables to automatically handle layers resize issue when entering/exiting tabdocs image mode
    Dim Prev_toolLayers_DockState As Telerik.WinControls.UI.Docking.DockState = DockState.Docked
    Dim Prev_toolStylePicker_DockState As Telerik.WinControls.UI.Docking.DockState = DockState.Docked
    Dim Prev_toolHistory_DockState As Telerik.WinControls.UI.Docking.DockState = DockState.Docked
    Dim Prev_toolActionCommands_DockState As Telerik.WinControls.UI.Docking.DockState = DockState.Docked

    Dim Cur_RadDock_dwName As String = ""       'Stores current RadDock_dwName that is changing
    Dim Prev_RadDock_dwName As String = ""      'Stores the previous RadDock_dwName 
    Dim PrevTabbedDoc_RadDock_dwName As String = ""     'Stores RadDock_dwName that changed most recently


#End Region

    Dim FirstImage_DockStateSettings As Boolean = True

    ''' <summary>
    ''' Built from the major version only, so for major version 3 the folder ends in " 3\AppData"
    ''' and all minor versions share it.
    ''' </summary>
    Dim AppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" &
        Application.ProductName & " " & My.Application.Info.Version.Major & "\AppData"

    Dim FirstResizeInit As Boolean = False

    Dim ActiveFwrkToolbarUI As Telerik.WinControls.UI.CommandBarStripElement
    Dim ActiveFwrkUidTab As Telerik.WinControls.RadPageViewPage
    Dim ActiveFwrkWindowPage As Telerik.WinControls.UI.Docking.DocumentWindow
    Dim ActiveFwrkImageForm As FrmImageInfoMultipleDoc

    Dim ActiveLayersCPU As FrmMdiLayersCPU

    Dim ToolProperties_LastSelectedObject As Object  'Stores the last object that was opened

    Dim ToolActions_SelectionPathType As PathObjType2
    Dim ToolActions_MeshPathType As PathObjType2


    Dim ToolLayers_LastLayerBitmapWorkFine As Bitmap
    Dim ToolPropetries_SelectionCommonTransformMode As PosIpCtl_2010.CtlPPPImager.SelectedAreasTransformMode = SelectedAreasTransformMode.GlobalAreasTransform

    Dim Controls_Must_ImagerHasFocus As Boolean
    Dim Controls_Should_ImagerHasFocus As Boolean

    ''' <summary>
    ''' VB array bounds give upper indexes, so this holds 11 entries, indexes 0 to 10.
    ''' </summary>
    Dim l_ColorSamplerSizePX(10) As Integer
    ''' <summary>
    ''' Default point size of 9 for the font family preview.
    ''' </summary>
    Dim TSCmbFontFamilty_PreviewFontSize As Single = 9.0F
    Dim Glbl_LastModalFormBorderColor As Color

    Dim Glbl_RasterBlendModeClc As New Collection
    ''' <summary>
    ''' Public, so code outside this form can read and set it.
    ''' </summary>
    Public ContinueShutDown As Boolean = False
    Dim MdiIsClosing As Boolean = False

#Region "Local, Toolbox Properties, Recovery and Lpg parameters"

    Dim MsgRotatorCompanyID As String = ""
    Dim MsgRotatorProductID As String = "Photo Pos Pro V3"

    Dim LoggedPreformed As Boolean = False


#End Region

    Dim l_AutoFitAvtiveWindowOnNextTick As Boolean = False


    ''' <summary>
    ''' ClipBoardChanged reads this; Nothing means no image is active and disables the
    ''' image-dependent paste items.
    ''' </summary>
    Public WithEvents ActiveCtlPPPImage As CtlPPPImager

    Friend WithEvents CtlStyleForePicker As CtlStylePicker


    Dim l_DefTbrTopDelta As Integer = 0

#Region "Show, Hide Toolbox window elements"  'Handles control visibility by menu view, total window mode, total 

#Region "Show, Hide Toolbox window elements"  'Handles control visibility by menu view, total window mode, total image view mode.

#Region "Form Toolbox must declare variables"


#End Region  'Form Toolbox must declare variables

#Region "Toolbox properties collections"

    Dim LastOpenImageDialogPath As String = ""
    Dim LastSaveImageDialogPath As String = ""

    Public SwitchProperties_AutoSelectToolAfterRelevantAction As Boolean = True
    Public SwitchProperties_DrawObjectRectInterface As Boolean = False
    Public SwitchProperties_RenderEffectsDuringStyleTransform As Boolean = True
    ''' <summary>
    ''' By default, dragging onto a control that already has content is not allowed.
    ''' </summary>
    Public SwitchProperties_DragOnNoneEmptyControlMode As DragIntoNoneEmptyControlMode = DragIntoNoneEmptyControlMode.DoNotDraggIntoAnyOnScreenControl


    Public SwitchProperties_DrawLinesCuvesMode As DrawToolMode = DrawToolMode.DrawModePoints
    Public SwitchProperties_DrawShapesMode As DrawToolMode = DrawToolMode.DrawModePoints
    Public SwitchProperties_ShowGrid As Boolean = False
    Public SwitchProperties_ShowRulers As Boolean = False
    Public SwitchProperties_AxisLines As Boolean = False
    Public SwitchProperties_ShowBrushEraserShade As Boolean = True

    Public SwitchProperties_RecentFilesListEnabled As Boolean = True

    Dim FastLoad_DoNotPreloadDialogs As Boolean = True

#End Region  'Toolbox properties collections


#End Region  'Show, Hide Toolbox window elements  'Handles control visibility by menu view, total window mode, total image view mode. 

#End Region  'Show, Hide Toolbox window elements


    ''' <summary>
    ''' Each shortcut pairs the Shift modifier with one letter key; the three cover I, O and A.
    ''' </summary>
    Dim ShiftI As New Telerik.WinControls.RadShortcut(System.Windows.Forms.Keys.Shift, System.Windows.Forms.Keys.I)
    Dim ShiftO As New Telerik.WinControls.RadShortcut(System.Windows.Forms.Keys.Shift, System.Windows.Forms.Keys.O)
    Dim ShiftA As New Telerik.WinControls.RadShortcut(System.Windows.Forms.Keys.Shift, System.Windows.Forms.Keys.A)

End Class
