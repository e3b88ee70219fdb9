' Runs the card design window: it localizes its captions, fills the printer, font and font-size
' pickers, sizes the front and back design panels, and handles opening and saving design projects.
' Panel sizes come from the card dimensions, multiplied first by the enlargement factor and then
' by a per-millimetre scale set on load. On close, the chosen printer is written to a file as a
' serialized table of parameter and value rows. Save falls back to Save As until a project name
' exists, and the actual project loading and writing is done by fnOpenProject and fnSaveProject.
Imports System.Runtime.InteropServices
Imports System.IO
Imports DesktopReader
Imports System.Drawing.Printing
Imports System.Linq
Imports DocumentFormat.OpenXml.Drawing
Imports DocumentFormat.OpenXml

Partial Public Class frmCardDesign
    Inherits System.Windows.Forms.Form

#Region "Properties"
    Dim FaktorNaZgolemuvanje As Double = 1.5


    ''' <summary>
    ''' These are evaluated once, when the form instance is built, so a later change to CardLong or
    ''' CardShort does not resize an open form; with the factor 1.5, a length of 80 becomes 120.
    ''' </summary>
    Dim dblCardWidthScreen As Double = CardLong * FaktorNaZgolemuvanje
    Dim dblCardHeigthScreen As Double = CardShort * FaktorNaZgolemuvanje
    ''' <summary>
    ''' The Open dialog starts in this folder under the application directory.
    ''' </summary>
    Dim strTemplatiesDir As String = My.Application.Info.DirectoryPath & "\Card designs"
    Dim SelectedControlType As Byte = ControlTypes.NoControl
    Dim blnUpdateFont As Boolean = True
    Dim white As Integer = System.Drawing.Color.White.ToArgb()
    Dim transparent As Integer = System.Drawing.Color.Transparent.ToArgb()
#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' The toolbar panel and the label-text box keep their designed size; Mono would size the
        ' panel to fewer than its eight rows, hiding the last toolbars, and the box to no width.
        ToolStripContainer1.TopToolStripPanel.AutoSize = False
        tstextLabelText.TextBox.MinimumSize = New Size(250, 0)
        Me.Text = My.Resources.CardDesign
        Me.tsmiFile.Text = My.Resources.File
        Me.tsmiNew.Text = My.Resources.New1
        Me.tsmiOpen.Text = My.Resources.Open
        Me.tsmiSave.Text = My.Resources.SaveX
        Me.tsmiSaveAs.Text = My.Resources.SaveAs
        Me.tsmiPrintPreview.Text = My.Resources.PrintPreview
        Me.lblSelectedItem.Text = My.Resources.SelectedItem
        Me.lblAdd.Text = My.Resources.Add
        Me.btnAddDatabaseItem.Text = My.Resources.AddPropertyItem

        Me.tsmiUserName.Text = My.Resources.UserName
        Me.tsmiCardID.Text = My.Resources.repCardID
        Me.tsmiCardDetail.Text = My.Resources.CardDetail
        Me.tsmiDepartment.Text = My.Resources.repDepartment
        Me.tsmiStart.Text = My.Resources.repValidFrom
        Me.tsmiEnd.Text = My.Resources.repValidTo
        Me.tsmiEmployeeID.Text = My.Resources.repEmployeeID

        ' Six detail menu items take their captions from UserDetails entries 0 to 5 of the logged
        ' site, so all six entries must be readable when the form is created.
        tsmiDetail1.Text = LoggedSite.UserDetails(0)
        tsmiDetail2.Text = LoggedSite.UserDetails(1)
        tsmiDetail3.Text = LoggedSite.UserDetails(2)
        tsmiDetail4.Text = LoggedSite.UserDetails(3)
        tsmiDetail5.Text = LoggedSite.UserDetails(4)
        tsmiDetail6.Text = LoggedSite.UserDetails(5)

        Me.btnUserImage.Text = My.Resources.UserImage
        Me.btnTextField.Text = My.Resources.CustomText
        Me.btnImage.Text = My.Resources.CustomImage
        Me.lblImage.Text = My.Resources.Image
        Me.btnLoadPic.Text = My.Resources.LoadFromFile
        Me.btnRemoveImage.Text = My.Resources.RemoveImage
        Me.lblFillColor.Text = My.Resources.BackgroundColor
        Me.btnBackgroundColor.Text = My.Resources.SetBackgroundColor
        Me.btnRemoveBackgroundColor.Text = My.Resources.RemoveBackgroundColor
        Me.lblItem.Text = My.Resources.Item
        Me.btnDeleteItem.Text = My.Resources.DeleteX
        Me.btnBringToFront.Text = My.Resources.BringToFront
        Me.btnSendToBack.Text = My.Resources.SendToBack
        Me.lblDateFormat.Text = My.Resources.DateFormat
        Me.lblTextProperties.Text = My.Resources.TextX
        Me.btnFontColor.Text = My.Resources.SetColor
        Me.lblPrinting.Text = My.Resources.Printing
        Me.lblPrinter.Text = My.Resources.Printer
        Me.btnPageOrientation.Text = My.Resources.PageOrientation
        Me.btnPageSetup.Text = My.Resources.PageSetup
        Me.btnPrintPreview.Text = My.Resources.PrintPreview
        Me.tabFront.Text = My.Resources.FrontSide
        Me.tabBack.Text = My.Resources.BackSide

    End Sub


    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Printer setup is wrapped so that a failure reading settings or enumerating printers is
        ' ignored, and the font lists and panel sizing below still run.
        Try

            InitPrinter = KeyManagerSettings.Printer

            InitProject = KeyManagerSettings.CardPrintProject

            tscomboSides.SelectedIndex = 0

            For Each InstalledPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters

                tscomboPrinters.Items.Add(InstalledPrinter)

                ' Only an exact name match selects the saved printer; otherwise PrintDocument1
                ' keeps its default printer, and the combo then shows that one.
                If InstalledPrinter.ToString = InitPrinter Then
                    Me.PrintDocument1.PrinterSettings.PrinterName = InitPrinter
                End If

            Next

            tscomboPrinters.Text = Me.PrintDocument1.PrinterSettings.PrinterName

        Catch ex As Exception

        End Try

        'Find all the available fonts and list them
        Dim fontsAvailable As New System.Drawing.Text.InstalledFontCollection
        For Each ff As System.Drawing.FontFamily In fontsAvailable.Families
            tscomboboxFontName.Items.Add(ff.Name)
        Next

        'Fill the Font Size combobox
        For i As Integer = 8 To 100
            ' This adds sizes 8 through 100 inclusive, 93 entries in all, stored as text.
            tscomboboxFontSize.Items.Add(i.ToString)
        Next

        ' Using the same scale on both axes keeps the card's proportions; for example, a screen
        ' width of 120 becomes 120 × 3.937007874015748, about 472.4, before assignment.
        ScreenX_ppmm = 3.937007874015748
        ScreenY_ppmm = 3.937007874015748

        intCardWidhtScreen = dblCardWidthScreen * ScreenX_ppmm
        intCardHeightScreen = dblCardHeigthScreen * ScreenY_ppmm

        ' Front and back panels get identical sizes, so both sides are designed at the same scale.
        spanelFront.Width = intCardWidhtScreen
        spanelFront.Height = intCardHeightScreen

        spanelBack.Width = intCardWidhtScreen
        spanelBack.Height = intCardHeightScreen

        'Add Click event to item's AddUserItem 
        For Each tsmi As ToolStripMenuItem In (From x In btnAddDatabaseItem.DropDownItems).OfType(Of ToolStripMenuItem)()
            AddHandler tsmi.Click, AddressOf tsmiAddUserItem_Click
        Next

        ' The form starts with no item's properties shown, since nothing is selected yet.
        subClearItemPropertiesDisplay()

    End Sub

    ''' <summary>
    ''' Persists the printer choice on close; any error is swallowed so that it never stops the form
    ''' from closing.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            If Not tscomboPrinters.Text Is Nothing Then

                Using dtSave As New DataTable

                    ' The table holds Parameter and Value string pairs; only a Printer row is
                    ' written here.
                    dtSave.Columns.Add("Parameter", Type.GetType("System.String"))
                    dtSave.Columns.Add("Value", Type.GetType("System.String"))

                    Dim bArray() As Byte
                    'Printer
                    If Not tscomboPrinters.Text Is Nothing Then

                        Dim drPrinters As DataRow = dtSave.NewRow
                        drPrinters.Item("Parameter") = "Printer"
                        drPrinters.Item("Value") = tscomboPrinters.Text
                        dtSave.Rows.Add(drPrinters)

                    End If

                    bArray = fnSerializeDatatable(dtSave)

                    ' A Nothing result from serialization leaves any existing file untouched;
                    ' otherwise FileMode.Create overwrites it completely.
                    If Not bArray Is Nothing Then
                        Using Fs As New FileStream(My.Application.Info.DirectoryPath & "\CardDesign.ini", FileMode.Create)
                            Fs.Write(bArray, 0, bArray.Length())
                        End Using

                    End If

                End Using

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpen.Click

        dialogOpenFile.InitialDirectory = strTemplatiesDir

        ' Clearing the name keeps the previous choice from being prefilled.
        dialogOpenFile.FileName = Nothing

        If dialogOpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' fnOpenProject reports failure through its return value, and the chosen path is shown
            ' in the message.
            If Not fnOpenProject(dialogOpenFile.FileName) Then

                MsgBox(String.Format("{0} - {1}!", My.Resources.ProjectNotFound, dialogOpenFile.FileName))

            End If

        End If

    End Sub

    Private Sub tsmiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSave.Click

        ' No project name is set yet, so Save behaves as Save As, whose handler is called directly
        ' with no sender or event data.
        If IsNothing(strProjectName) Then

            tsmiSaveAs_Click(Nothing, Nothing)

        Else

            ' This saves over the current project name; on failure, that name is shown in the
            ' message.
            If Not fnSaveProject(strProjectName) Then

                MsgBox(String.Format("{0} {1}", My.Resources.ErrorSavingProject, strProjectName))

            End If

        End If

    End Sub

End Class
