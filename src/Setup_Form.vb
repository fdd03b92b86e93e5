Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setup_Form
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class can bind to this control's events,
    ''' and Friend scope lets other code in the same assembly reach it.
    ''' </summary>
    Friend WithEvents External_On1 As System.Windows.Forms.CheckBox
    Friend WithEvents Print_delayOn1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents sonar_label1 As System.Windows.Forms.Label
    Friend WithEvents sonar_label3 As System.Windows.Forms.Label
    Friend WithEvents sonar_label4 As System.Windows.Forms.Label
    Friend WithEvents fixed_label1 As System.Windows.Forms.Label
    Friend WithEvents fixed_label2 As System.Windows.Forms.Label
    Friend WithEvents fixed_label3 As System.Windows.Forms.Label
    Friend WithEvents title_label1 As System.Windows.Forms.Label
    Friend WithEvents title_label2 As System.Windows.Forms.Label
    Friend WithEvents title_label3 As System.Windows.Forms.Label
    Friend WithEvents title_label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' Being Public, this can be set or read directly by other classes, and like every Boolean
    ''' field here it starts as False until code assigns it.
    ''' </summary>
    Public First_Load As Boolean
    Public flashing As Boolean
    Private Display_index As Integer
    Private resul As String
    Private first_loadset As Boolean
    ''' <summary>
    ''' The single trailing As Integer applies to all five names, so each is an Integer starting at
    ''' zero.
    ''' </summary>
    Private local_change, tmrs_change, ihbt_change, set_change, mode_change As Integer
    Private sent_out As Integer
    Public resultmbox As Integer
    Private need_save1 As Boolean
    Private need_save2 As Boolean
    Private need_save3 As Boolean
    Private need_save4 As Boolean
    Private busy_count As Integer

    ''' <summary>
    ''' All three names share the String type and hold Nothing, not an empty string, until assigned.
    ''' </summary>
    Private topic_setfrm, key_setfrm, mystr_setfrm As String
    Private local_trig As Integer

    ''' <summary>
    ''' Every name in this list is a Public Boolean that starts as False and is open to other
    ''' classes.
    ''' </summary>
    Public loading, changeset1, changeset2, changeset3, changeset4 As Boolean

End Class
