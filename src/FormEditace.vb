' Partial form class that holds the state and controls for editing data kept in the typed datasets
' DataSetLekce and DataSetSlovicka, read through OLE DB adapters. The constructor builds the
' controls through InitializeComponent and then applies a stored window size. Dispose releases the
' designer's component container before the base form cleans up. Search strings, counters, a
' DataView and two DataGrid table styles are kept as fields for other parts of the class to share.
Partial Public Class FormEditace
    Inherits System.Windows.Forms.Form

    Private pocetLekci As Integer
    Private nazvyLekci As New Collection
    Private pocetRadku As Integer
    Private ts1 As New DataGridTableStyle
    Private ts2 As New DataGridTableStyle
    ''' <summary>
    ''' The DataView is created with the form, but dt stays Nothing until something assigns it, so
    ''' code must set dt before using it.
    ''' </summary>
    Private dv As New DataView
    Private dt As DataTable
    Private mHledejLekce As String
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageListKonec As System.Windows.Forms.ImageList
    Friend WithEvents ImageListHelp As System.Windows.Forms.ImageList
    Private mHledejAng As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Width and Height are set after InitializeComponent, so Me_Width and Me_Height override any
    ''' size the designer code assigns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Width = Me_Width
        Me.Height = Me_Height
    End Sub

    ''' <summary>
    ''' With disposing True the call comes from Dispose(), so managed components are released; from
    ''' a finalizer only the base cleanup runs.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer added no components, so the check avoids
            ' a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed in both cases, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ComboBoxLekce As System.Windows.Forms.ComboBox
    Public WithEvents Connection As System.Data.OleDb.OleDbConnection
    Public WithEvents AdapterSlovicka As System.Data.OleDb.OleDbDataAdapter
    Public WithEvents AdapterLekce As System.Data.OleDb.OleDbDataAdapter
    Private WithEvents DataSetLekce As rennelor.DataSetLekce
    Friend WithEvents TextAng As System.Windows.Forms.TextBox
    Friend WithEvents TextCes As System.Windows.Forms.TextBox
    Friend WithEvents TextAngKom As System.Windows.Forms.TextBox
    Friend WithEvents TextCesKom As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSmaz As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioRadAng As System.Windows.Forms.RadioButton
    Friend WithEvents RadioRadCes As System.Windows.Forms.RadioButton
    Friend WithEvents RadioRadAngK As System.Windows.Forms.RadioButton
    Friend WithEvents RadioRadCesK As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The commands are WithEvents fields, so methods with Handles clauses can subscribe to their
    ''' events.
    ''' </summary>
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents DataSetSlovicka As rennelor.DataSetSlovicka
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
End Class
