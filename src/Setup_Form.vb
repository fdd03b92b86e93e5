Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setup_Form
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    ''' These Boolean fields start as False until code sets them, so a fresh form reads as neither
    ''' first-loaded nor flashing.
    ''' </summary>
    Public First_Load As Boolean
    Public flashing As Boolean
    Private Display_index As Integer
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string. The = operator treats the two
    ''' alike, but calling a member such as Length on Nothing throws.
    ''' </summary>
    Private resul As String
    Private first_loadset As Boolean
    ''' <summary>
    ''' A single As clause types every name in the list, so all five are Integer and start at 0.
    ''' </summary>
    Private local_change, tmrs_change, ihbt_change, set_change, mode_change As Integer
    Private sent_out As Integer
    Public resultmbox As Integer
    ''' <summary>
    ''' There is one save flag for each channel suffix, 1 to 4, and each starts as False.
    ''' </summary>
    Private need_save1 As Boolean
    Private need_save2 As Boolean
    Private need_save3 As Boolean
    Private need_save4 As Boolean
    Private busy_count As Integer

    ''' <summary>
    ''' All three names share the one As clause, so each is a String that starts as Nothing.
    ''' </summary>
    Private topic_setfrm, ket_setfrm, mystr_setfrm As String
    Private local_trig As Integer

    ''' <summary>
    ''' All five names are Boolean and start as False.
    ''' </summary>
    Public loading, changeset1, changeset2, changeset3, changeset4 As Boolean

End Class
