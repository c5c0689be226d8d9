Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree

Partial Public Class Main
    Inherits baseForm

#Region " Windows Form Designer generated code "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Main")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuFile")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReservations")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuCustomers")
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTableManagement")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReports")
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTools")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuHelp")
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuFile")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileOpen")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileLogout")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExport")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExit")
        Dim PopupMenuTool9 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReservations")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsNew")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsPast")
        Dim PopupMenuTool10 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuCustomers")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersNew")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersFind")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersImport")
        Dim PopupMenuTool11 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReports")
        Dim PopupMenuTool12 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsCustomers")
        Dim PopupMenuTool13 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsReservations_notUsed")
        Dim PopupMenuTool14 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsAverages")
        Dim PopupMenuTool15 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsComparisons")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsReservations")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTrends")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTable")
        Dim PopupMenuTool16 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsTrends_notUsed")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCallLog")
        Dim PopupMenuTool17 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTools")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsAccounts")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsOptions")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsSetNoShows")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsOccasions")
        Dim PopupMenuTool18 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDatabase")
        Dim PopupMenuTool19 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuHelp")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpTopics")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpCheckUpdates")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpAbout")
        Dim PopupMenuTool20 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDatabase")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseBackup")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRestore")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRepair")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileLogout")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExport")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExit")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsNew")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersNew")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersFind")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsAccounts")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsOptions")
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseBackup")
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRestore")
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTest")
        Dim PopupMenuTool21 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsReservations_notUsed")
        Dim PopupMenuTool22 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsAverages")
        Dim PopupMenuTool23 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsTrends_notUsed")
        Dim PopupMenuTool24 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsComparisons")
        Dim PopupMenuTool25 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsCustomers")
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersListing")
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersNew")
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersLost")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersNew")
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersLost")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersListing")
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsReservations")
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTrends")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileOpen")
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpTopics")
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRepair")
        Dim ButtonTool46 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsPast")
        Dim ButtonTool47 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsSetNoShows")
        Dim PopupMenuTool26 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTableManagement")
        Dim ButtonTool48 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuTableMaps")
        Dim ButtonTool49 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuTableOptions")
        Dim ButtonTool50 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuTableMaps")
        Dim ButtonTool51 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuTableOptions")
        Dim ButtonTool52 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTable")
        Dim ButtonTool53 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpCheckUpdates")
        Dim ButtonTool54 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpAbout")
        Dim ButtonTool55 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCallLog")
        Dim ButtonTool56 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersImport")
        Dim ButtonTool57 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsOccasions")
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Main))
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Main")
        Dim PopupMenuTool27 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuFile")
        Dim PopupMenuTool28 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReservations")
        Dim PopupMenuTool29 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuCustomers")
        Dim PopupMenuTool30 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReports")
        Dim PopupMenuTool31 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTools")
        Dim PopupMenuTool32 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuHelp")
        Dim PopupMenuTool33 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuFile")
        Dim ButtonTool58 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileOpen")
        Dim ButtonTool59 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileLogout")
        Dim ButtonTool60 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExport")
        Dim ButtonTool61 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExit")
        Dim PopupMenuTool34 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReservations")
        Dim ButtonTool62 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsNew")
        Dim ButtonTool63 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsPast")
        Dim PopupMenuTool35 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuCustomers")
        Dim ButtonTool64 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersNew")
        Dim ButtonTool65 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersFind")
        Dim PopupMenuTool36 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReports")
        Dim PopupMenuTool37 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsCustomers")
        Dim ButtonTool66 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsReservations")
        Dim ButtonTool67 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTrends")
        Dim PopupMenuTool38 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsReservations_notUsed")
        Dim PopupMenuTool39 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsAverages")
        Dim PopupMenuTool40 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsTrends_notUsed")
        Dim PopupMenuTool41 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsComparisons")
        Dim PopupMenuTool42 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTools")
        Dim ButtonTool68 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsAccounts")
        Dim ButtonTool69 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsOptions")
        Dim PopupMenuTool43 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDatabase")
        Dim PopupMenuTool44 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuHelp")
        Dim ButtonTool70 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpTopics")
        Dim PopupMenuTool45 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDatabase")
        Dim ButtonTool71 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseBackup")
        Dim ButtonTool72 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRestore")
        Dim ButtonTool73 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRepair")
        Dim ButtonTool74 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileLogout")
        Dim ButtonTool75 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExport")
        Dim ButtonTool76 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileExit")
        Dim ButtonTool77 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsNew")
        Dim ButtonTool78 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersNew")
        Dim ButtonTool79 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuCustomersFind")
        Dim ButtonTool80 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsAccounts")
        Dim ButtonTool81 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsOptions")
        Dim ButtonTool82 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseBackup")
        Dim ButtonTool83 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRestore")
        Dim ButtonTool84 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTest")
        Dim PopupMenuTool46 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsReservations_notUsed")
        Dim PopupMenuTool47 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsAverages")
        Dim PopupMenuTool48 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsTrends_notUsed")
        Dim PopupMenuTool49 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsComparisons")
        Dim PopupMenuTool50 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuReportsCustomers")
        Dim ButtonTool85 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersListing")
        Dim ButtonTool86 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersNew")
        Dim ButtonTool87 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersLost")
        Dim ButtonTool88 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersNew")
        Dim ButtonTool89 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersLost")
        Dim ButtonTool90 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsCustomersListing")
        Dim ButtonTool91 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsReservations")
        Dim ButtonTool92 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReportsTrends")
        Dim ButtonTool93 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuFileOpen")
        Dim ButtonTool94 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpTopics")
        Dim ButtonTool95 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuToolsDatabaseRepair")
        Dim ButtonTool96 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuReservationsPast")
        Me.mnuMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.Main_Fill_Panel = New System.Windows.Forms.Panel
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.optPending = New System.Windows.Forms.RadioButton
        Me.optCancelled = New System.Windows.Forms.RadioButton
        Me.optCompleted = New System.Windows.Forms.RadioButton
        Me.optSeated = New System.Windows.Forms.RadioButton
        Me.optArrived = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.flxReservations = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.AxKDPhone1 = New AxKDTele.AxKDPhone
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnWalkin = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Label1 = New System.Windows.Forms.Label
        Me.cdteReservation = New C1.Win.C1Input.C1DateEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.optTodayPlus10 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus9 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus8 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus7 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus6 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus5 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus4 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus3 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus2 = New System.Windows.Forms.RadioButton
        Me.optTodayPlus1 = New System.Windows.Forms.RadioButton
        Me.optToday = New System.Windows.Forms.RadioButton
        Me.lblToday = New System.Windows.Forms.Label
        Me.lblTodayIs = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblReservationsFor = New System.Windows.Forms.Label
        Me.lblReservationDate = New System.Windows.Forms.Label
        Me.optDetail = New System.Windows.Forms.RadioButton
        Me.optSummary = New System.Windows.Forms.RadioButton
        Me._Main_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Main_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Main_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Main_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea3 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea4 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea5 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea6 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.UltraToolbarsDockArea7 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea8 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea9 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.tmrNewDay = New System.Windows.Forms.Timer(Me.components)
        CType(Me.mnuMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Main_Fill_Panel.SuspendLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.flxReservations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxKDPhone1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.AlwaysShowFullMenus = True
        Me.mnuMain.DockWithinContainer = Me
        Me.mnuMain.ShowFullMenusDelay = 500
        Me.mnuMain.ShowToolTips = False
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
        UltraToolbar1.Text = "Main"
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2, PopupMenuTool3, PopupMenuTool4, PopupMenuTool5, PopupMenuTool6, PopupMenuTool7})
        Me.mnuMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        PopupMenuTool8.SharedProps.Caption = "File"
        PopupMenuTool8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4})
        PopupMenuTool9.SharedProps.Caption = "Reservations"
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool5, ButtonTool6})
        PopupMenuTool10.SharedProps.Caption = "Customers"
        PopupMenuTool10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool8, ButtonTool9})
        PopupMenuTool11.SharedProps.Caption = "Reports"
        PopupMenuTool11.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool12, PopupMenuTool13, PopupMenuTool14, PopupMenuTool15, ButtonTool10, ButtonTool11, ButtonTool12, PopupMenuTool16, ButtonTool13})
        PopupMenuTool17.SharedProps.Caption = "Tools"
        PopupMenuTool17.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool17, PopupMenuTool18})
        PopupMenuTool19.SharedProps.Caption = "Help"
        PopupMenuTool19.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool18, ButtonTool19, ButtonTool20})
        PopupMenuTool20.SharedProps.Caption = "Database"
        PopupMenuTool20.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool21, ButtonTool22, ButtonTool23})
        ButtonTool24.SharedProps.Caption = "Logout"
        ButtonTool25.SharedProps.Caption = "Export..."
        ButtonTool25.SharedProps.Enabled = False
        ButtonTool25.SharedProps.Visible = False
        ButtonTool26.SharedProps.Caption = "Exit"
        ButtonTool27.SharedProps.Caption = "New..."
        ButtonTool28.SharedProps.Caption = "New..."
        ButtonTool29.SharedProps.Caption = "Find..."
        ButtonTool30.SharedProps.Caption = "Accounts..."
        ButtonTool31.SharedProps.Caption = "Options..."
        ButtonTool32.SharedProps.Caption = "Backup"
        ButtonTool33.SharedProps.Caption = "Restore"
        ButtonTool34.SharedProps.Caption = "Test"
        PopupMenuTool21.SharedProps.Caption = "Reservations"
        PopupMenuTool21.SharedProps.Visible = False
        PopupMenuTool22.SharedProps.Caption = "Averages"
        PopupMenuTool22.SharedProps.Visible = False
        PopupMenuTool23.SharedProps.Caption = "Trends"
        PopupMenuTool23.SharedProps.Visible = False
        PopupMenuTool24.SharedProps.Caption = "Comparisons"
        PopupMenuTool24.SharedProps.Visible = False
        PopupMenuTool25.SharedProps.Caption = "Customers"
        PopupMenuTool25.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool35, ButtonTool36, ButtonTool37})
        ButtonTool38.SharedProps.Caption = "New Customers"
        ButtonTool39.SharedProps.Caption = "Lost Customers"
        ButtonTool40.SharedProps.Caption = "Customer Listing"
        ButtonTool41.SharedProps.Caption = "Reservations"
        ButtonTool42.SharedProps.Caption = "Trends"
        ButtonTool43.SharedProps.Caption = "Open..."
        ButtonTool44.SharedProps.Caption = "Help Topics..."
        ButtonTool45.SharedProps.Caption = "Repair"
        ButtonTool46.SharedProps.Caption = "Past..."
        ButtonTool47.SharedProps.Caption = "Set No Shows..."
        PopupMenuTool26.SharedProps.Caption = "Table Management"
        PopupMenuTool26.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool48, ButtonTool49})
        ButtonTool50.SharedProps.Caption = "Table Maps"
        ButtonTool51.SharedProps.Caption = "Table Options"
        ButtonTool52.SharedProps.Caption = "Table"
        ButtonTool53.SharedProps.Caption = "Check For Updates..."
        ButtonTool54.SharedProps.Caption = "About..."
        ButtonTool55.SharedProps.Caption = "Call Log"
        ButtonTool56.SharedProps.Caption = "Import..."
        ButtonTool57.SharedProps.Caption = "Occasions..."
        Me.mnuMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool8, PopupMenuTool9, PopupMenuTool10, PopupMenuTool11, PopupMenuTool17, PopupMenuTool19, PopupMenuTool20, ButtonTool24, ButtonTool25, ButtonTool26, ButtonTool27, ButtonTool28, ButtonTool29, ButtonTool30, ButtonTool31, ButtonTool32, ButtonTool33, ButtonTool34, PopupMenuTool21, PopupMenuTool22, PopupMenuTool23, PopupMenuTool24, PopupMenuTool25, ButtonTool38, ButtonTool39, ButtonTool40, ButtonTool41, ButtonTool42, ButtonTool43, ButtonTool44, ButtonTool45, ButtonTool46, ButtonTool47, PopupMenuTool26, ButtonTool50, ButtonTool51, ButtonTool52, ButtonTool53, ButtonTool54, ButtonTool55, ButtonTool56, ButtonTool57})
        '
        'Main_Fill_Panel
        '
        Me.Main_Fill_Panel.Controls.Add(Me.C1Sizer1)
        Me.Main_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Main_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_Fill_Panel.Location = New System.Drawing.Point(0, 22)
        Me.Main_Fill_Panel.Name = "Main_Fill_Panel"
        Me.Main_Fill_Panel.Size = New System.Drawing.Size(688, 516)
        Me.Main_Fill_Panel.TabIndex = 0
        '
        'C1Sizer1
        '
        Me.C1Sizer1.AllowDrop = True
        Me.C1Sizer1.BorderWidth = 1
        Me.C1Sizer1.Controls.Add(Me.Panel5)
        Me.C1Sizer1.Controls.Add(Me.Panel4)
        Me.C1Sizer1.Controls.Add(Me.Panel3)
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "7.36434108527132:False:False;68.0232558139535:False:False;17.0542635658915:False:" & _
            "False;1.16279069767442:False:True;4.65116279069767:False:True;0.387596899224806:F" & _
            "alse:True;	67.296511627907:False:False;7.41279069767442:False:False;24.7093023255" & _
            "814:False:True;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(688, 516)
        Me.C1Sizer1.SplitterWidth = 1
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.optPending)
        Me.Panel5.Controls.Add(Me.optCancelled)
        Me.Panel5.Controls.Add(Me.optCompleted)
        Me.Panel5.Controls.Add(Me.optSeated)
        Me.Panel5.Controls.Add(Me.optArrived)
        Me.Panel5.Location = New System.Drawing.Point(1, 488)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(463, 24)
        Me.Panel5.TabIndex = 52
        '
        'optPending
        '
        Me.optPending.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPending.Location = New System.Drawing.Point(8, 0)
        Me.optPending.Name = "optPending"
        Me.optPending.Size = New System.Drawing.Size(72, 24)
        Me.optPending.TabIndex = 21
        Me.optPending.Text = "Pending"
        '
        'optCancelled
        '
        Me.optCancelled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCancelled.Location = New System.Drawing.Point(360, 0)
        Me.optCancelled.Name = "optCancelled"
        Me.optCancelled.Size = New System.Drawing.Size(88, 24)
        Me.optCancelled.TabIndex = 19
        Me.optCancelled.Text = "Cancelled"
        '
        'optCompleted
        '
        Me.optCompleted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCompleted.Location = New System.Drawing.Point(264, 0)
        Me.optCompleted.Name = "optCompleted"
        Me.optCompleted.Size = New System.Drawing.Size(88, 24)
        Me.optCompleted.TabIndex = 20
        Me.optCompleted.Text = "Completed"
        '
        'optSeated
        '
        Me.optSeated.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSeated.Location = New System.Drawing.Point(176, 0)
        Me.optSeated.Name = "optSeated"
        Me.optSeated.Size = New System.Drawing.Size(80, 24)
        Me.optSeated.TabIndex = 18
        Me.optSeated.Text = "Seated"
        '
        'optArrived
        '
        Me.optArrived.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optArrived.Location = New System.Drawing.Point(88, 0)
        Me.optArrived.Name = "optArrived"
        Me.optArrived.Size = New System.Drawing.Size(80, 24)
        Me.optArrived.TabIndex = 17
        Me.optArrived.Text = "Arrived"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.flxReservations)
        Me.Panel4.Controls.Add(Me.AxKDPhone1)
        Me.Panel4.Location = New System.Drawing.Point(1, 40)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(515, 440)
        Me.Panel4.TabIndex = 51
        '
        'flxReservations
        '
        Me.flxReservations.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxReservations.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll
        Me.flxReservations.BackColor = System.Drawing.SystemColors.Info
        Me.flxReservations.ColumnInfo = "5,0,0,0,0,95,Columns:"
        Me.flxReservations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flxReservations.ExtendLastCol = True
        Me.flxReservations.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flxReservations.ForeColor = System.Drawing.SystemColors.WindowText
        Me.flxReservations.Location = New System.Drawing.Point(0, 0)
        Me.flxReservations.Name = "flxReservations"
        Me.flxReservations.Rows.Count = 0
        Me.flxReservations.Rows.Fixed = 0
        Me.flxReservations.Size = New System.Drawing.Size(515, 440)
        Me.flxReservations.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 9.75pt;BackColor:Info;}	Fixed{BackColor:Contro" & _
            "l;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}	Highlight{BackColor:Khaki;Fo" & _
            "reColor:Black;}	Search{BackColor:Highlight;ForeColor:HighlightText;}	Frozen{Back" & _
            "Color:Beige;}	EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Bot" & _
            "h;}	GrandTotal{BackColor:Black;ForeColor:White;}	Subtotal0{BackColor:ControlDarkD" & _
            "ark;ForeColor:White;}	Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}	Subto" & _
            "tal2{BackColor:ControlDarkDark;ForeColor:White;}	Subtotal3{BackColor:ControlDark" & _
            "Dark;ForeColor:White;}	Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}	Subto" & _
            "tal5{BackColor:ControlDarkDark;ForeColor:White;}	")
        Me.flxReservations.TabIndex = 41
        '
        'AxKDPhone1
        '
        Me.AxKDPhone1.ContainingControl = Me
        Me.AxKDPhone1.Enabled = True
        Me.AxKDPhone1.Location = New System.Drawing.Point(480, 416)
        Me.AxKDPhone1.Name = "AxKDPhone1"
        Me.AxKDPhone1.OcxState = CType(resources.GetObject("AxKDPhone1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxKDPhone1.Size = New System.Drawing.Size(27, 27)
        Me.AxKDPhone1.TabIndex = 53
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnWalkin)
        Me.Panel3.Controls.Add(Me.btnEdit)
        Me.Panel3.Controls.Add(Me.btnNew)
        Me.Panel3.Location = New System.Drawing.Point(517, 392)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(170, 120)
        Me.Panel3.TabIndex = 50
        '
        'btnWalkin
        '
        Me.btnWalkin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWalkin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWalkin.Location = New System.Drawing.Point(12, 92)
        Me.btnWalkin.Name = "btnWalkin"
        Me.btnWalkin.Size = New System.Drawing.Size(144, 28)
        Me.btnWalkin.TabIndex = 53
        Me.btnWalkin.Text = "&Walk-in"
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(12, 60)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(144, 25)
        Me.btnEdit.TabIndex = 52
        Me.btnEdit.Text = "&Change Reservation"
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.SystemColors.Control
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNew.Location = New System.Drawing.Point(4, 4)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(160, 48)
        Me.btnNew.TabIndex = 51
        Me.btnNew.Text = "&New Reservation"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Splitter1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cdteReservation)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.optTodayPlus10)
        Me.Panel2.Controls.Add(Me.optTodayPlus9)
        Me.Panel2.Controls.Add(Me.optTodayPlus8)
        Me.Panel2.Controls.Add(Me.optTodayPlus7)
        Me.Panel2.Controls.Add(Me.optTodayPlus6)
        Me.Panel2.Controls.Add(Me.optTodayPlus5)
        Me.Panel2.Controls.Add(Me.optTodayPlus4)
        Me.Panel2.Controls.Add(Me.optTodayPlus3)
        Me.Panel2.Controls.Add(Me.optTodayPlus2)
        Me.Panel2.Controls.Add(Me.optTodayPlus1)
        Me.Panel2.Controls.Add(Me.optToday)
        Me.Panel2.Controls.Add(Me.lblToday)
        Me.Panel2.Controls.Add(Me.lblTodayIs)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Location = New System.Drawing.Point(517, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(170, 390)
        Me.Panel2.TabIndex = 49
        '
        'Splitter1
        '
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 390)
        Me.Splitter1.TabIndex = 68
        Me.Splitter1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 348)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Change date to:"
        '
        'cdteReservation
        '
        Me.cdteReservation.Calendar.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.cdteReservation.Calendar.ScrollChange = 1
        Me.cdteReservation.Calendar.ShowClearButton = False
        Me.cdteReservation.Calendar.ShowTodayButton = False
        Me.cdteReservation.Calendar.ShowTodayCircle = False
        Me.cdteReservation.CustomFormat = "dd MMM yyyy"
        Me.cdteReservation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdteReservation.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.cdteReservation.Location = New System.Drawing.Point(8, 364)
        Me.cdteReservation.Name = "cdteReservation"
        Me.cdteReservation.Size = New System.Drawing.Size(156, 22)
        Me.cdteReservation.TabIndex = 67
        Me.cdteReservation.Tag = Nothing
        Me.cdteReservation.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(8, 340)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 1)
        Me.Label7.TabIndex = 65
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 1)
        Me.Label6.TabIndex = 64
        '
        'optTodayPlus10
        '
        Me.optTodayPlus10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus10.Location = New System.Drawing.Point(8, 312)
        Me.optTodayPlus10.Name = "optTodayPlus10"
        Me.optTodayPlus10.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus10.TabIndex = 61
        Me.optTodayPlus10.Text = "RadioButton13"
        '
        'optTodayPlus9
        '
        Me.optTodayPlus9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus9.Location = New System.Drawing.Point(8, 284)
        Me.optTodayPlus9.Name = "optTodayPlus9"
        Me.optTodayPlus9.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus9.TabIndex = 60
        Me.optTodayPlus9.Text = "RadioButton12"
        '
        'optTodayPlus8
        '
        Me.optTodayPlus8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus8.Location = New System.Drawing.Point(8, 256)
        Me.optTodayPlus8.Name = "optTodayPlus8"
        Me.optTodayPlus8.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus8.TabIndex = 59
        Me.optTodayPlus8.Text = "RadioButton11"
        '
        'optTodayPlus7
        '
        Me.optTodayPlus7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus7.Location = New System.Drawing.Point(8, 228)
        Me.optTodayPlus7.Name = "optTodayPlus7"
        Me.optTodayPlus7.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus7.TabIndex = 58
        Me.optTodayPlus7.Text = "RadioButton10"
        '
        'optTodayPlus6
        '
        Me.optTodayPlus6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus6.Location = New System.Drawing.Point(8, 200)
        Me.optTodayPlus6.Name = "optTodayPlus6"
        Me.optTodayPlus6.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus6.TabIndex = 57
        Me.optTodayPlus6.Text = "RadioButton9"
        '
        'optTodayPlus5
        '
        Me.optTodayPlus5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus5.Location = New System.Drawing.Point(8, 172)
        Me.optTodayPlus5.Name = "optTodayPlus5"
        Me.optTodayPlus5.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus5.TabIndex = 56
        Me.optTodayPlus5.Text = "RadioButton8"
        '
        'optTodayPlus4
        '
        Me.optTodayPlus4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus4.Location = New System.Drawing.Point(8, 144)
        Me.optTodayPlus4.Name = "optTodayPlus4"
        Me.optTodayPlus4.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus4.TabIndex = 55
        Me.optTodayPlus4.Text = "RadioButton7"
        '
        'optTodayPlus3
        '
        Me.optTodayPlus3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus3.Location = New System.Drawing.Point(8, 116)
        Me.optTodayPlus3.Name = "optTodayPlus3"
        Me.optTodayPlus3.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus3.TabIndex = 54
        Me.optTodayPlus3.Text = "RadioButton6"
        '
        'optTodayPlus2
        '
        Me.optTodayPlus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus2.Location = New System.Drawing.Point(8, 88)
        Me.optTodayPlus2.Name = "optTodayPlus2"
        Me.optTodayPlus2.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus2.TabIndex = 53
        Me.optTodayPlus2.Text = "RadioButton5"
        '
        'optTodayPlus1
        '
        Me.optTodayPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodayPlus1.Location = New System.Drawing.Point(8, 60)
        Me.optTodayPlus1.Name = "optTodayPlus1"
        Me.optTodayPlus1.Size = New System.Drawing.Size(160, 28)
        Me.optTodayPlus1.TabIndex = 52
        Me.optTodayPlus1.Text = "RadioButton4"
        '
        'optToday
        '
        Me.optToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optToday.Location = New System.Drawing.Point(8, 32)
        Me.optToday.Name = "optToday"
        Me.optToday.Size = New System.Drawing.Size(160, 24)
        Me.optToday.TabIndex = 51
        Me.optToday.Text = "Today"
        '
        'lblToday
        '
        Me.lblToday.Location = New System.Drawing.Point(8, 20)
        Me.lblToday.Name = "lblToday"
        Me.lblToday.Size = New System.Drawing.Size(144, 16)
        Me.lblToday.TabIndex = 63
        Me.lblToday.Text = "Tuesday May 27th 2003"
        '
        'lblTodayIs
        '
        Me.lblTodayIs.Location = New System.Drawing.Point(8, 4)
        Me.lblTodayIs.Name = "lblTodayIs"
        Me.lblTodayIs.Size = New System.Drawing.Size(100, 16)
        Me.lblTodayIs.TabIndex = 62
        Me.lblTodayIs.Text = "Today is:"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(12, 388)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 2)
        Me.Label8.TabIndex = 50
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblReservationsFor)
        Me.Panel1.Controls.Add(Me.lblReservationDate)
        Me.Panel1.Controls.Add(Me.optDetail)
        Me.Panel1.Controls.Add(Me.optSummary)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(515, 38)
        Me.Panel1.TabIndex = 0
        '
        'lblReservationsFor
        '
        Me.lblReservationsFor.Location = New System.Drawing.Point(8, 4)
        Me.lblReservationsFor.Name = "lblReservationsFor"
        Me.lblReservationsFor.Size = New System.Drawing.Size(200, 16)
        Me.lblReservationsFor.TabIndex = 50
        Me.lblReservationsFor.Text = "Reservations For:"
        '
        'lblReservationDate
        '
        Me.lblReservationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservationDate.Location = New System.Drawing.Point(8, 20)
        Me.lblReservationDate.Name = "lblReservationDate"
        Me.lblReservationDate.Size = New System.Drawing.Size(200, 16)
        Me.lblReservationDate.TabIndex = 49
        Me.lblReservationDate.Text = "Wednesday May 28th 2003"
        '
        'optDetail
        '
        Me.optDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.optDetail.Location = New System.Drawing.Point(324, 12)
        Me.optDetail.Name = "optDetail"
        Me.optDetail.Size = New System.Drawing.Size(96, 24)
        Me.optDetail.TabIndex = 48
        Me.optDetail.Text = "Detail"
        '
        'optSummary
        '
        Me.optSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.optSummary.Location = New System.Drawing.Point(224, 12)
        Me.optSummary.Name = "optSummary"
        Me.optSummary.Size = New System.Drawing.Size(96, 24)
        Me.optSummary.TabIndex = 47
        Me.optSummary.Text = "Summary"
        '
        '_Main_Toolbars_Dock_Area_Left
        '
        Me._Main_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Main_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 22)
        Me._Main_Toolbars_Dock_Area_Left.Name = "_Main_Toolbars_Dock_Area_Left"
        Me._Main_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 516)
        Me._Main_Toolbars_Dock_Area_Left.ToolbarsManager = Me.mnuMain
        '
        '_Main_Toolbars_Dock_Area_Right
        '
        Me._Main_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Main_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(688, 22)
        Me._Main_Toolbars_Dock_Area_Right.Name = "_Main_Toolbars_Dock_Area_Right"
        Me._Main_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 516)
        Me._Main_Toolbars_Dock_Area_Right.ToolbarsManager = Me.mnuMain
        '
        '_Main_Toolbars_Dock_Area_Top
        '
        Me._Main_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Main_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._Main_Toolbars_Dock_Area_Top.Name = "_Main_Toolbars_Dock_Area_Top"
        Me._Main_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(688, 22)
        Me._Main_Toolbars_Dock_Area_Top.ToolbarsManager = Me.mnuMain
        '
        '_Main_Toolbars_Dock_Area_Bottom
        '
        Me._Main_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Main_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._Main_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Main_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Main_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 538)
        Me._Main_Toolbars_Dock_Area_Bottom.Name = "_Main_Toolbars_Dock_Area_Bottom"
        Me._Main_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(688, 0)
        Me._Main_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.mnuMain
        '
        'UltraToolbarsDockArea1
        '
        Me.UltraToolbarsDockArea1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea1.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea1.Location = New System.Drawing.Point(0, 538)
        Me.UltraToolbarsDockArea1.Name = "UltraToolbarsDockArea1"
        Me.UltraToolbarsDockArea1.Size = New System.Drawing.Size(688, 0)
        Me.UltraToolbarsDockArea1.ToolbarsManager = Me.mnuMain
        '
        'UltraToolbarsDockArea2
        '
        Me.UltraToolbarsDockArea2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea2.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea2.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea2.Location = New System.Drawing.Point(0, 22)
        Me.UltraToolbarsDockArea2.Name = "UltraToolbarsDockArea2"
        Me.UltraToolbarsDockArea2.Size = New System.Drawing.Size(0, 516)
        Me.UltraToolbarsDockArea2.ToolbarsManager = Me.mnuMain
        '
        'UltraToolbarsDockArea3
        '
        Me.UltraToolbarsDockArea3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea3.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea3.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea3.Location = New System.Drawing.Point(688, 22)
        Me.UltraToolbarsDockArea3.Name = "UltraToolbarsDockArea3"
        Me.UltraToolbarsDockArea3.Size = New System.Drawing.Size(0, 516)
        Me.UltraToolbarsDockArea3.ToolbarsManager = Me.mnuMain
        '
        'UltraToolbarsDockArea4
        '
        Me.UltraToolbarsDockArea4.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea4.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea4.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea4.Location = New System.Drawing.Point(0, 538)
        Me.UltraToolbarsDockArea4.Name = "UltraToolbarsDockArea4"
        Me.UltraToolbarsDockArea4.Size = New System.Drawing.Size(688, 0)
        Me.UltraToolbarsDockArea4.ToolbarsManager = Me.mnuMain
        '
        'UltraToolbarsDockArea5
        '
        Me.UltraToolbarsDockArea5.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea5.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea5.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea5.Location = New System.Drawing.Point(0, 22)
        Me.UltraToolbarsDockArea5.Name = "UltraToolbarsDockArea5"
        Me.UltraToolbarsDockArea5.Size = New System.Drawing.Size(0, 516)
        Me.UltraToolbarsDockArea5.ToolbarsManager = Me.mnuMain
        '
        'UltraToolbarsDockArea6
        '
        Me.UltraToolbarsDockArea6.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea6.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea6.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea6.Location = New System.Drawing.Point(688, 22)
        Me.UltraToolbarsDockArea6.Name = "UltraToolbarsDockArea6"
        Me.UltraToolbarsDockArea6.Size = New System.Drawing.Size(0, 516)
        Me.UltraToolbarsDockArea6.ToolbarsManager = Me.mnuMain
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.ShowFullMenusDelay = 500
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
        UltraToolbar2.Text = "Main"
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool27, PopupMenuTool28, PopupMenuTool29, PopupMenuTool30, PopupMenuTool31, PopupMenuTool32})
        Me.UltraToolbarsManager1.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        PopupMenuTool33.SharedProps.Caption = "File"
        PopupMenuTool33.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool61})
        PopupMenuTool34.SharedProps.Caption = "Reservations"
        PopupMenuTool34.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool62, ButtonTool63})
        PopupMenuTool35.SharedProps.Caption = "Customers"
        PopupMenuTool35.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool64, ButtonTool65})
        PopupMenuTool36.SharedProps.Caption = "Reports"
        PopupMenuTool36.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool37, ButtonTool66, ButtonTool67, PopupMenuTool38, PopupMenuTool39, PopupMenuTool40, PopupMenuTool41})
        PopupMenuTool42.SharedProps.Caption = "Tools"
        PopupMenuTool42.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool68, ButtonTool69, PopupMenuTool43})
        PopupMenuTool44.SharedProps.Caption = "Help"
        PopupMenuTool44.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool70})
        PopupMenuTool45.SharedProps.Caption = "Database"
        PopupMenuTool45.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool71, ButtonTool72, ButtonTool73})
        ButtonTool74.SharedProps.Caption = "Logout"
        ButtonTool75.SharedProps.Caption = "Export..."
        ButtonTool75.SharedProps.Visible = False
        ButtonTool76.SharedProps.Caption = "Exit"
        ButtonTool77.SharedProps.Caption = "New..."
        ButtonTool78.SharedProps.Caption = "New..."
        ButtonTool79.SharedProps.Caption = "Find..."
        ButtonTool80.SharedProps.Caption = "Accounts..."
        ButtonTool81.SharedProps.Caption = "Options..."
        ButtonTool82.SharedProps.Caption = "Backup"
        ButtonTool83.SharedProps.Caption = "Restore"
        ButtonTool84.SharedProps.Caption = "Test"
        PopupMenuTool46.SharedProps.Caption = "Reservations"
        PopupMenuTool46.SharedProps.Visible = False
        PopupMenuTool47.SharedProps.Caption = "Averages"
        PopupMenuTool47.SharedProps.Visible = False
        PopupMenuTool48.SharedProps.Caption = "Trends"
        PopupMenuTool48.SharedProps.Visible = False
        PopupMenuTool49.SharedProps.Caption = "Comparisons"
        PopupMenuTool49.SharedProps.Visible = False
        PopupMenuTool50.SharedProps.Caption = "Customers"
        PopupMenuTool50.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool85, ButtonTool86, ButtonTool87})
        ButtonTool88.SharedProps.Caption = "New Customers"
        ButtonTool89.SharedProps.Caption = "Lost Customers"
        ButtonTool90.SharedProps.Caption = "Customer Listing"
        ButtonTool91.SharedProps.Caption = "Reservations"
        ButtonTool92.SharedProps.Caption = "Trends"
        ButtonTool93.SharedProps.Caption = "Open..."
        ButtonTool94.SharedProps.Caption = "Help Topics..."
        ButtonTool95.SharedProps.Caption = "Repair"
        ButtonTool96.SharedProps.Caption = "Past..."
        Me.UltraToolbarsManager1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool33, PopupMenuTool34, PopupMenuTool35, PopupMenuTool36, PopupMenuTool42, PopupMenuTool44, PopupMenuTool45, ButtonTool74, ButtonTool75, ButtonTool76, ButtonTool77, ButtonTool78, ButtonTool79, ButtonTool80, ButtonTool81, ButtonTool82, ButtonTool83, ButtonTool84, PopupMenuTool46, PopupMenuTool47, PopupMenuTool48, PopupMenuTool49, PopupMenuTool50, ButtonTool88, ButtonTool89, ButtonTool90, ButtonTool91, ButtonTool92, ButtonTool93, ButtonTool94, ButtonTool95, ButtonTool96})
        '
        'UltraToolbarsDockArea7
        '
        Me.UltraToolbarsDockArea7.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea7.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea7.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea7.Location = New System.Drawing.Point(0, 538)
        Me.UltraToolbarsDockArea7.Name = "UltraToolbarsDockArea7"
        Me.UltraToolbarsDockArea7.Size = New System.Drawing.Size(688, 0)
        Me.UltraToolbarsDockArea7.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'UltraToolbarsDockArea8
        '
        Me.UltraToolbarsDockArea8.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea8.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea8.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea8.Location = New System.Drawing.Point(0, 22)
        Me.UltraToolbarsDockArea8.Name = "UltraToolbarsDockArea8"
        Me.UltraToolbarsDockArea8.Size = New System.Drawing.Size(0, 516)
        Me.UltraToolbarsDockArea8.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'UltraToolbarsDockArea9
        '
        Me.UltraToolbarsDockArea9.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea9.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea9.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea9.Location = New System.Drawing.Point(688, 22)
        Me.UltraToolbarsDockArea9.Name = "UltraToolbarsDockArea9"
        Me.UltraToolbarsDockArea9.Size = New System.Drawing.Size(0, 516)
        Me.UltraToolbarsDockArea9.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'tmrNewDay
        '
        Me.tmrNewDay.Interval = 60000
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(688, 538)
        Me.Controls.Add(Me.Main_Fill_Panel)
        Me.Controls.Add(Me.UltraToolbarsDockArea9)
        Me.Controls.Add(Me.UltraToolbarsDockArea6)
        Me.Controls.Add(Me.UltraToolbarsDockArea3)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me.UltraToolbarsDockArea2)
        Me.Controls.Add(Me.UltraToolbarsDockArea5)
        Me.Controls.Add(Me.UltraToolbarsDockArea8)
        Me.Controls.Add(Me.UltraToolbarsDockArea7)
        Me.Controls.Add(Me.UltraToolbarsDockArea4)
        Me.Controls.Add(Me.UltraToolbarsDockArea1)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._Main_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.Text = "Main"
        CType(Me.mnuMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Main_Fill_Panel.ResumeLayout(False)
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.flxReservations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxKDPhone1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.cdteReservation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
