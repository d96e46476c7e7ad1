<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tp_general = New System.Windows.Forms.TabPage
        Me.tp_popup = New System.Windows.Forms.TabPage
        Me.tp_history = New System.Windows.Forms.TabPage
        Me.tp_formwizard = New System.Windows.Forms.TabPage
        Me.tp_password = New System.Windows.Forms.TabPage
        Me.lbl_StartPage1 = New System.Windows.Forms.Label
        Me.txtbox_StartPage1 = New System.Windows.Forms.TextBox
        Me.lbl_StartPage2 = New System.Windows.Forms.Label
        Me.txtbox_StartPage2 = New System.Windows.Forms.TextBox
        Me.lbl_StartPage3 = New System.Windows.Forms.Label
        Me.txtbox_StartPage3 = New System.Windows.Forms.TextBox
        Me.lbl_StartPage4 = New System.Windows.Forms.Label
        Me.txtbox_StartPage4 = New System.Windows.Forms.TextBox
        Me.lbl_StartPage5 = New System.Windows.Forms.Label
        Me.txtbox_StartPage5 = New System.Windows.Forms.TextBox
        Me.lbl_WeatherZipCode = New System.Windows.Forms.Label
        Me.txtbox_WeatherZipCode = New System.Windows.Forms.TextBox
        Me.ch_PopupBlockerOn = New System.Windows.Forms.CheckBox
        Me.ch_BlockAllPopups = New System.Windows.Forms.CheckBox
        Me.lbl_addresses = New System.Windows.Forms.Label
        Me.lb_addresses = New System.Windows.Forms.ListBox
        Me.lbl_searches = New System.Windows.Forms.Label
        Me.lb_searches = New System.Windows.Forms.ListBox
        Me.lbl_firstname = New System.Windows.Forms.Label
        Me.txtbox_firstname = New System.Windows.Forms.TextBox
        Me.lbl_lastname = New System.Windows.Forms.Label
        Me.txtbox_lastname = New System.Windows.Forms.TextBox
        Me.lbl_address1 = New System.Windows.Forms.Label
        Me.txtbox_address1 = New System.Windows.Forms.TextBox
        Me.lbl_address2 = New System.Windows.Forms.Label
        Me.txtbox_address2 = New System.Windows.Forms.TextBox
        Me.lbl_city = New System.Windows.Forms.Label
        Me.txtbox_city = New System.Windows.Forms.TextBox
        Me.lbl_state = New System.Windows.Forms.Label
        Me.txtbox_state = New System.Windows.Forms.TextBox
        Me.lbl_zip = New System.Windows.Forms.Label
        Me.txtbox_zip = New System.Windows.Forms.TextBox
        Me.lbl_email = New System.Windows.Forms.Label
        Me.txtbox_email = New System.Windows.Forms.TextBox
        Me.lbl_h_phone = New System.Windows.Forms.Label
        Me.txtbox_h_phone = New System.Windows.Forms.TextBox
        Me.lbl_w_phone = New System.Windows.Forms.Label
        Me.txtbox_w_phone = New System.Windows.Forms.TextBox
        Me.lbl_cc_holders_name = New System.Windows.Forms.Label
        Me.txtbox_cc_holders_name = New System.Windows.Forms.TextBox
        Me.lbl_cc_type = New System.Windows.Forms.Label
        Me.txtbox_cc_type = New System.Windows.Forms.TextBox
        Me.lbl_cc_no = New System.Windows.Forms.Label
        Me.txtbox_cc_no = New System.Windows.Forms.TextBox
        Me.lbl_cc_exp_mo = New System.Windows.Forms.Label
        Me.txtbox_cc_exp_mo = New System.Windows.Forms.TextBox
        Me.lbl_cc_exp_year = New System.Windows.Forms.Label
        Me.txtbox_cc_exp_year = New System.Windows.Forms.TextBox
        Me.lbl_cvv2 = New System.Windows.Forms.Label
        Me.txtbox_cvv2 = New System.Windows.Forms.TextBox
        Me.lv_records = New System.Windows.Forms.ListView
        Me.btn_edit = New System.Windows.Forms.Button
        Me.btn_login = New System.Windows.Forms.Button
        Me.col_title = New System.Windows.Forms.ColumnHeader
        Me.col_url = New System.Windows.Forms.ColumnHeader
        Me.col_username = New System.Windows.Forms.ColumnHeader
        Me.col_password = New System.Windows.Forms.ColumnHeader
        Me.btn_ok = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.tp_general.SuspendLayout()
        Me.tp_popup.SuspendLayout()
        Me.tp_history.SuspendLayout()
        Me.tp_formwizard.SuspendLayout()
        Me.tp_password.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tp_general)
        Me.TabControl1.Controls.Add(Me.tp_popup)
        Me.TabControl1.Controls.Add(Me.tp_history)
        Me.TabControl1.Controls.Add(Me.tp_formwizard)
        Me.TabControl1.Controls.Add(Me.tp_password)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(464, 340)
        Me.TabControl1.TabIndex = 0
        '
        'tp_general
        '
        Me.tp_general.Controls.Add(Me.txtbox_WeatherZipCode)
        Me.tp_general.Controls.Add(Me.lbl_WeatherZipCode)
        Me.tp_general.Controls.Add(Me.txtbox_StartPage5)
        Me.tp_general.Controls.Add(Me.lbl_StartPage5)
        Me.tp_general.Controls.Add(Me.txtbox_StartPage4)
        Me.tp_general.Controls.Add(Me.lbl_StartPage4)
        Me.tp_general.Controls.Add(Me.txtbox_StartPage3)
        Me.tp_general.Controls.Add(Me.lbl_StartPage3)
        Me.tp_general.Controls.Add(Me.txtbox_StartPage2)
        Me.tp_general.Controls.Add(Me.lbl_StartPage2)
        Me.tp_general.Controls.Add(Me.txtbox_StartPage1)
        Me.tp_general.Controls.Add(Me.lbl_StartPage1)
        Me.tp_general.Location = New System.Drawing.Point(4, 22)
        Me.tp_general.Name = "tp_general"
        Me.tp_general.Size = New System.Drawing.Size(456, 314)
        Me.tp_general.TabIndex = 0
        Me.tp_general.Text = "General"
        Me.tp_general.UseVisualStyleBackColor = True
        '
        'lbl_StartPage1
        '
        Me.lbl_StartPage1.Location = New System.Drawing.Point(12, 16)
        Me.lbl_StartPage1.Name = "lbl_StartPage1"
        Me.lbl_StartPage1.Size = New System.Drawing.Size(96, 16)
        Me.lbl_StartPage1.TabIndex = 0
        Me.lbl_StartPage1.Text = "Home page 1:"
        '
        'txtbox_StartPage1
        '
        Me.txtbox_StartPage1.Location = New System.Drawing.Point(110, 12)
        Me.txtbox_StartPage1.Name = "txtbox_StartPage1"
        Me.txtbox_StartPage1.Size = New System.Drawing.Size(330, 20)
        Me.txtbox_StartPage1.TabIndex = 1
        '
        'lbl_StartPage2
        '
        Me.lbl_StartPage2.Location = New System.Drawing.Point(12, 44)
        Me.lbl_StartPage2.Name = "lbl_StartPage2"
        Me.lbl_StartPage2.Size = New System.Drawing.Size(96, 16)
        Me.lbl_StartPage2.TabIndex = 2
        Me.lbl_StartPage2.Text = "Home page 2:"
        '
        'txtbox_StartPage2
        '
        Me.txtbox_StartPage2.Location = New System.Drawing.Point(110, 40)
        Me.txtbox_StartPage2.Name = "txtbox_StartPage2"
        Me.txtbox_StartPage2.Size = New System.Drawing.Size(330, 20)
        Me.txtbox_StartPage2.TabIndex = 3
        '
        'lbl_StartPage3
        '
        Me.lbl_StartPage3.Location = New System.Drawing.Point(12, 72)
        Me.lbl_StartPage3.Name = "lbl_StartPage3"
        Me.lbl_StartPage3.Size = New System.Drawing.Size(96, 16)
        Me.lbl_StartPage3.TabIndex = 4
        Me.lbl_StartPage3.Text = "Home page 3:"
        '
        'txtbox_StartPage3
        '
        Me.txtbox_StartPage3.Location = New System.Drawing.Point(110, 68)
        Me.txtbox_StartPage3.Name = "txtbox_StartPage3"
        Me.txtbox_StartPage3.Size = New System.Drawing.Size(330, 20)
        Me.txtbox_StartPage3.TabIndex = 5
        '
        'lbl_StartPage4
        '
        Me.lbl_StartPage4.Location = New System.Drawing.Point(12, 100)
        Me.lbl_StartPage4.Name = "lbl_StartPage4"
        Me.lbl_StartPage4.Size = New System.Drawing.Size(96, 16)
        Me.lbl_StartPage4.TabIndex = 6
        Me.lbl_StartPage4.Text = "Home page 4:"
        '
        'txtbox_StartPage4
        '
        Me.txtbox_StartPage4.Location = New System.Drawing.Point(110, 96)
        Me.txtbox_StartPage4.Name = "txtbox_StartPage4"
        Me.txtbox_StartPage4.Size = New System.Drawing.Size(330, 20)
        Me.txtbox_StartPage4.TabIndex = 7
        '
        'lbl_StartPage5
        '
        Me.lbl_StartPage5.Location = New System.Drawing.Point(12, 128)
        Me.lbl_StartPage5.Name = "lbl_StartPage5"
        Me.lbl_StartPage5.Size = New System.Drawing.Size(96, 16)
        Me.lbl_StartPage5.TabIndex = 8
        Me.lbl_StartPage5.Text = "Home page 5:"
        '
        'txtbox_StartPage5
        '
        Me.txtbox_StartPage5.Location = New System.Drawing.Point(110, 124)
        Me.txtbox_StartPage5.Name = "txtbox_StartPage5"
        Me.txtbox_StartPage5.Size = New System.Drawing.Size(330, 20)
        Me.txtbox_StartPage5.TabIndex = 9
        '
        'lbl_WeatherZipCode
        '
        Me.lbl_WeatherZipCode.Location = New System.Drawing.Point(12, 156)
        Me.lbl_WeatherZipCode.Name = "lbl_WeatherZipCode"
        Me.lbl_WeatherZipCode.Size = New System.Drawing.Size(96, 16)
        Me.lbl_WeatherZipCode.TabIndex = 10
        Me.lbl_WeatherZipCode.Text = "Weather ZIP code:"
        '
        'txtbox_WeatherZipCode
        '
        Me.txtbox_WeatherZipCode.Location = New System.Drawing.Point(110, 152)
        Me.txtbox_WeatherZipCode.Name = "txtbox_WeatherZipCode"
        Me.txtbox_WeatherZipCode.Size = New System.Drawing.Size(100, 20)
        Me.txtbox_WeatherZipCode.TabIndex = 11
        '
        'tp_popup
        '
        Me.tp_popup.Controls.Add(Me.ch_BlockAllPopups)
        Me.tp_popup.Controls.Add(Me.ch_PopupBlockerOn)
        Me.tp_popup.Location = New System.Drawing.Point(4, 22)
        Me.tp_popup.Name = "tp_popup"
        Me.tp_popup.Size = New System.Drawing.Size(456, 314)
        Me.tp_popup.TabIndex = 1
        Me.tp_popup.Text = "Popup Blocker"
        Me.tp_popup.UseVisualStyleBackColor = True
        '
        'ch_PopupBlockerOn
        '
        Me.ch_PopupBlockerOn.Location = New System.Drawing.Point(16, 16)
        Me.ch_PopupBlockerOn.Name = "ch_PopupBlockerOn"
        Me.ch_PopupBlockerOn.Size = New System.Drawing.Size(380, 20)
        Me.ch_PopupBlockerOn.TabIndex = 0
        Me.ch_PopupBlockerOn.Text = "Block popup windows that may be ads"
        Me.ch_PopupBlockerOn.UseVisualStyleBackColor = True
        '
        'ch_BlockAllPopups
        '
        Me.ch_BlockAllPopups.Location = New System.Drawing.Point(16, 44)
        Me.ch_BlockAllPopups.Name = "ch_BlockAllPopups"
        Me.ch_BlockAllPopups.Size = New System.Drawing.Size(380, 20)
        Me.ch_BlockAllPopups.TabIndex = 1
        Me.ch_BlockAllPopups.Text = "Block all popup windows"
        Me.ch_BlockAllPopups.UseVisualStyleBackColor = True
        '
        'tp_history
        '
        Me.tp_history.Controls.Add(Me.lb_searches)
        Me.tp_history.Controls.Add(Me.lbl_searches)
        Me.tp_history.Controls.Add(Me.lb_addresses)
        Me.tp_history.Controls.Add(Me.lbl_addresses)
        Me.tp_history.Location = New System.Drawing.Point(4, 22)
        Me.tp_history.Name = "tp_history"
        Me.tp_history.Size = New System.Drawing.Size(456, 314)
        Me.tp_history.TabIndex = 2
        Me.tp_history.Text = "History"
        Me.tp_history.UseVisualStyleBackColor = True
        '
        'lbl_addresses
        '
        Me.lbl_addresses.Location = New System.Drawing.Point(12, 12)
        Me.lbl_addresses.Name = "lbl_addresses"
        Me.lbl_addresses.Size = New System.Drawing.Size(200, 16)
        Me.lbl_addresses.TabIndex = 0
        Me.lbl_addresses.Text = "Addresses:"
        '
        'lb_addresses
        '
        Me.lb_addresses.Location = New System.Drawing.Point(12, 30)
        Me.lb_addresses.Name = "lb_addresses"
        Me.lb_addresses.Size = New System.Drawing.Size(432, 121)
        Me.lb_addresses.TabIndex = 1
        '
        'lbl_searches
        '
        Me.lbl_searches.Location = New System.Drawing.Point(12, 160)
        Me.lbl_searches.Name = "lbl_searches"
        Me.lbl_searches.Size = New System.Drawing.Size(200, 16)
        Me.lbl_searches.TabIndex = 2
        Me.lbl_searches.Text = "Searches:"
        '
        'lb_searches
        '
        Me.lb_searches.Location = New System.Drawing.Point(12, 178)
        Me.lb_searches.Name = "lb_searches"
        Me.lb_searches.Size = New System.Drawing.Size(432, 121)
        Me.lb_searches.TabIndex = 3
        '
        'tp_formwizard
        '
        Me.tp_formwizard.Controls.Add(Me.txtbox_cvv2)
        Me.tp_formwizard.Controls.Add(Me.lbl_cvv2)
        Me.tp_formwizard.Controls.Add(Me.txtbox_cc_exp_year)
        Me.tp_formwizard.Controls.Add(Me.lbl_cc_exp_year)
        Me.tp_formwizard.Controls.Add(Me.txtbox_cc_exp_mo)
        Me.tp_formwizard.Controls.Add(Me.lbl_cc_exp_mo)
        Me.tp_formwizard.Controls.Add(Me.txtbox_cc_no)
        Me.tp_formwizard.Controls.Add(Me.lbl_cc_no)
        Me.tp_formwizard.Controls.Add(Me.txtbox_cc_type)
        Me.tp_formwizard.Controls.Add(Me.lbl_cc_type)
        Me.tp_formwizard.Controls.Add(Me.txtbox_cc_holders_name)
        Me.tp_formwizard.Controls.Add(Me.lbl_cc_holders_name)
        Me.tp_formwizard.Controls.Add(Me.txtbox_w_phone)
        Me.tp_formwizard.Controls.Add(Me.lbl_w_phone)
        Me.tp_formwizard.Controls.Add(Me.txtbox_h_phone)
        Me.tp_formwizard.Controls.Add(Me.lbl_h_phone)
        Me.tp_formwizard.Controls.Add(Me.txtbox_email)
        Me.tp_formwizard.Controls.Add(Me.lbl_email)
        Me.tp_formwizard.Controls.Add(Me.txtbox_zip)
        Me.tp_formwizard.Controls.Add(Me.lbl_zip)
        Me.tp_formwizard.Controls.Add(Me.txtbox_state)
        Me.tp_formwizard.Controls.Add(Me.lbl_state)
        Me.tp_formwizard.Controls.Add(Me.txtbox_city)
        Me.tp_formwizard.Controls.Add(Me.lbl_city)
        Me.tp_formwizard.Controls.Add(Me.txtbox_address2)
        Me.tp_formwizard.Controls.Add(Me.lbl_address2)
        Me.tp_formwizard.Controls.Add(Me.txtbox_address1)
        Me.tp_formwizard.Controls.Add(Me.lbl_address1)
        Me.tp_formwizard.Controls.Add(Me.txtbox_lastname)
        Me.tp_formwizard.Controls.Add(Me.lbl_lastname)
        Me.tp_formwizard.Controls.Add(Me.txtbox_firstname)
        Me.tp_formwizard.Controls.Add(Me.lbl_firstname)
        Me.tp_formwizard.Location = New System.Drawing.Point(4, 22)
        Me.tp_formwizard.Name = "tp_formwizard"
        Me.tp_formwizard.Size = New System.Drawing.Size(456, 314)
        Me.tp_formwizard.TabIndex = 3
        Me.tp_formwizard.Text = "Form Wizard"
        Me.tp_formwizard.UseVisualStyleBackColor = True
        '
        'lbl_firstname
        '
        Me.lbl_firstname.Location = New System.Drawing.Point(12, 16)
        Me.lbl_firstname.Name = "lbl_firstname"
        Me.lbl_firstname.Size = New System.Drawing.Size(88, 16)
        Me.lbl_firstname.TabIndex = 0
        Me.lbl_firstname.Text = "First name:"
        '
        'txtbox_firstname
        '
        Me.txtbox_firstname.Location = New System.Drawing.Point(102, 12)
        Me.txtbox_firstname.Name = "txtbox_firstname"
        Me.txtbox_firstname.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_firstname.TabIndex = 1
        '
        'lbl_lastname
        '
        Me.lbl_lastname.Location = New System.Drawing.Point(12, 44)
        Me.lbl_lastname.Name = "lbl_lastname"
        Me.lbl_lastname.Size = New System.Drawing.Size(88, 16)
        Me.lbl_lastname.TabIndex = 2
        Me.lbl_lastname.Text = "Last name:"
        '
        'txtbox_lastname
        '
        Me.txtbox_lastname.Location = New System.Drawing.Point(102, 40)
        Me.txtbox_lastname.Name = "txtbox_lastname"
        Me.txtbox_lastname.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_lastname.TabIndex = 3
        '
        'lbl_address1
        '
        Me.lbl_address1.Location = New System.Drawing.Point(12, 72)
        Me.lbl_address1.Name = "lbl_address1"
        Me.lbl_address1.Size = New System.Drawing.Size(88, 16)
        Me.lbl_address1.TabIndex = 4
        Me.lbl_address1.Text = "Address 1:"
        '
        'txtbox_address1
        '
        Me.txtbox_address1.Location = New System.Drawing.Point(102, 68)
        Me.txtbox_address1.Name = "txtbox_address1"
        Me.txtbox_address1.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_address1.TabIndex = 5
        '
        'lbl_address2
        '
        Me.lbl_address2.Location = New System.Drawing.Point(12, 100)
        Me.lbl_address2.Name = "lbl_address2"
        Me.lbl_address2.Size = New System.Drawing.Size(88, 16)
        Me.lbl_address2.TabIndex = 6
        Me.lbl_address2.Text = "Address 2:"
        '
        'txtbox_address2
        '
        Me.txtbox_address2.Location = New System.Drawing.Point(102, 96)
        Me.txtbox_address2.Name = "txtbox_address2"
        Me.txtbox_address2.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_address2.TabIndex = 7
        '
        'lbl_city
        '
        Me.lbl_city.Location = New System.Drawing.Point(12, 128)
        Me.lbl_city.Name = "lbl_city"
        Me.lbl_city.Size = New System.Drawing.Size(88, 16)
        Me.lbl_city.TabIndex = 8
        Me.lbl_city.Text = "City:"
        '
        'txtbox_city
        '
        Me.txtbox_city.Location = New System.Drawing.Point(102, 124)
        Me.txtbox_city.Name = "txtbox_city"
        Me.txtbox_city.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_city.TabIndex = 9
        '
        'lbl_state
        '
        Me.lbl_state.Location = New System.Drawing.Point(12, 156)
        Me.lbl_state.Name = "lbl_state"
        Me.lbl_state.Size = New System.Drawing.Size(88, 16)
        Me.lbl_state.TabIndex = 10
        Me.lbl_state.Text = "State:"
        '
        'txtbox_state
        '
        Me.txtbox_state.Location = New System.Drawing.Point(102, 152)
        Me.txtbox_state.Name = "txtbox_state"
        Me.txtbox_state.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_state.TabIndex = 11
        '
        'lbl_zip
        '
        Me.lbl_zip.Location = New System.Drawing.Point(12, 184)
        Me.lbl_zip.Name = "lbl_zip"
        Me.lbl_zip.Size = New System.Drawing.Size(88, 16)
        Me.lbl_zip.TabIndex = 12
        Me.lbl_zip.Text = "ZIP code:"
        '
        'txtbox_zip
        '
        Me.txtbox_zip.Location = New System.Drawing.Point(102, 180)
        Me.txtbox_zip.Name = "txtbox_zip"
        Me.txtbox_zip.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_zip.TabIndex = 13
        '
        'lbl_email
        '
        Me.lbl_email.Location = New System.Drawing.Point(12, 212)
        Me.lbl_email.Name = "lbl_email"
        Me.lbl_email.Size = New System.Drawing.Size(88, 16)
        Me.lbl_email.TabIndex = 14
        Me.lbl_email.Text = "Email:"
        '
        'txtbox_email
        '
        Me.txtbox_email.Location = New System.Drawing.Point(102, 208)
        Me.txtbox_email.Name = "txtbox_email"
        Me.txtbox_email.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_email.TabIndex = 15
        '
        'lbl_h_phone
        '
        Me.lbl_h_phone.Location = New System.Drawing.Point(230, 16)
        Me.lbl_h_phone.Name = "lbl_h_phone"
        Me.lbl_h_phone.Size = New System.Drawing.Size(88, 16)
        Me.lbl_h_phone.TabIndex = 16
        Me.lbl_h_phone.Text = "Home phone:"
        '
        'txtbox_h_phone
        '
        Me.txtbox_h_phone.Location = New System.Drawing.Point(320, 12)
        Me.txtbox_h_phone.Name = "txtbox_h_phone"
        Me.txtbox_h_phone.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_h_phone.TabIndex = 17
        '
        'lbl_w_phone
        '
        Me.lbl_w_phone.Location = New System.Drawing.Point(230, 44)
        Me.lbl_w_phone.Name = "lbl_w_phone"
        Me.lbl_w_phone.Size = New System.Drawing.Size(88, 16)
        Me.lbl_w_phone.TabIndex = 18
        Me.lbl_w_phone.Text = "Work phone:"
        '
        'txtbox_w_phone
        '
        Me.txtbox_w_phone.Location = New System.Drawing.Point(320, 40)
        Me.txtbox_w_phone.Name = "txtbox_w_phone"
        Me.txtbox_w_phone.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_w_phone.TabIndex = 19
        '
        'lbl_cc_holders_name
        '
        Me.lbl_cc_holders_name.Location = New System.Drawing.Point(230, 72)
        Me.lbl_cc_holders_name.Name = "lbl_cc_holders_name"
        Me.lbl_cc_holders_name.Size = New System.Drawing.Size(88, 16)
        Me.lbl_cc_holders_name.TabIndex = 20
        Me.lbl_cc_holders_name.Text = "Name on card:"
        '
        'txtbox_cc_holders_name
        '
        Me.txtbox_cc_holders_name.Location = New System.Drawing.Point(320, 68)
        Me.txtbox_cc_holders_name.Name = "txtbox_cc_holders_name"
        Me.txtbox_cc_holders_name.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_cc_holders_name.TabIndex = 21
        '
        'lbl_cc_type
        '
        Me.lbl_cc_type.Location = New System.Drawing.Point(230, 100)
        Me.lbl_cc_type.Name = "lbl_cc_type"
        Me.lbl_cc_type.Size = New System.Drawing.Size(88, 16)
        Me.lbl_cc_type.TabIndex = 22
        Me.lbl_cc_type.Text = "Card type:"
        '
        'txtbox_cc_type
        '
        Me.txtbox_cc_type.Location = New System.Drawing.Point(320, 96)
        Me.txtbox_cc_type.Name = "txtbox_cc_type"
        Me.txtbox_cc_type.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_cc_type.TabIndex = 23
        '
        'lbl_cc_no
        '
        Me.lbl_cc_no.Location = New System.Drawing.Point(230, 128)
        Me.lbl_cc_no.Name = "lbl_cc_no"
        Me.lbl_cc_no.Size = New System.Drawing.Size(88, 16)
        Me.lbl_cc_no.TabIndex = 24
        Me.lbl_cc_no.Text = "Card number:"
        '
        'txtbox_cc_no
        '
        Me.txtbox_cc_no.Location = New System.Drawing.Point(320, 124)
        Me.txtbox_cc_no.Name = "txtbox_cc_no"
        Me.txtbox_cc_no.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_cc_no.TabIndex = 25
        '
        'lbl_cc_exp_mo
        '
        Me.lbl_cc_exp_mo.Location = New System.Drawing.Point(230, 156)
        Me.lbl_cc_exp_mo.Name = "lbl_cc_exp_mo"
        Me.lbl_cc_exp_mo.Size = New System.Drawing.Size(88, 16)
        Me.lbl_cc_exp_mo.TabIndex = 26
        Me.lbl_cc_exp_mo.Text = "Expiry month:"
        '
        'txtbox_cc_exp_mo
        '
        Me.txtbox_cc_exp_mo.Location = New System.Drawing.Point(320, 152)
        Me.txtbox_cc_exp_mo.Name = "txtbox_cc_exp_mo"
        Me.txtbox_cc_exp_mo.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_cc_exp_mo.TabIndex = 27
        '
        'lbl_cc_exp_year
        '
        Me.lbl_cc_exp_year.Location = New System.Drawing.Point(230, 184)
        Me.lbl_cc_exp_year.Name = "lbl_cc_exp_year"
        Me.lbl_cc_exp_year.Size = New System.Drawing.Size(88, 16)
        Me.lbl_cc_exp_year.TabIndex = 28
        Me.lbl_cc_exp_year.Text = "Expiry year:"
        '
        'txtbox_cc_exp_year
        '
        Me.txtbox_cc_exp_year.Location = New System.Drawing.Point(320, 180)
        Me.txtbox_cc_exp_year.Name = "txtbox_cc_exp_year"
        Me.txtbox_cc_exp_year.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_cc_exp_year.TabIndex = 29
        '
        'lbl_cvv2
        '
        Me.lbl_cvv2.Location = New System.Drawing.Point(230, 212)
        Me.lbl_cvv2.Name = "lbl_cvv2"
        Me.lbl_cvv2.Size = New System.Drawing.Size(88, 16)
        Me.lbl_cvv2.TabIndex = 30
        Me.lbl_cvv2.Text = "CVV2:"
        '
        'txtbox_cvv2
        '
        Me.txtbox_cvv2.Location = New System.Drawing.Point(320, 208)
        Me.txtbox_cvv2.Name = "txtbox_cvv2"
        Me.txtbox_cvv2.Size = New System.Drawing.Size(120, 20)
        Me.txtbox_cvv2.TabIndex = 31
        '
        'tp_password
        '
        Me.tp_password.Controls.Add(Me.btn_login)
        Me.tp_password.Controls.Add(Me.btn_edit)
        Me.tp_password.Controls.Add(Me.lv_records)
        Me.tp_password.Location = New System.Drawing.Point(4, 22)
        Me.tp_password.Name = "tp_password"
        Me.tp_password.Size = New System.Drawing.Size(456, 314)
        Me.tp_password.TabIndex = 4
        Me.tp_password.Text = "Password Wizard"
        Me.tp_password.UseVisualStyleBackColor = True
        '
        'lv_records
        '
        Me.lv_records.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_title, Me.col_url, Me.col_username, Me.col_password})
        Me.lv_records.FullRowSelect = True
        Me.lv_records.Location = New System.Drawing.Point(12, 12)
        Me.lv_records.Name = "lv_records"
        Me.lv_records.Size = New System.Drawing.Size(432, 250)
        Me.lv_records.TabIndex = 0
        Me.lv_records.View = System.Windows.Forms.View.Details
        '
        'btn_edit
        '
        Me.btn_edit.Location = New System.Drawing.Point(12, 272)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(76, 24)
        Me.btn_edit.TabIndex = 1
        Me.btn_edit.Text = "Edit"
        Me.btn_edit.UseVisualStyleBackColor = True
        '
        'btn_login
        '
        Me.btn_login.Location = New System.Drawing.Point(100, 272)
        Me.btn_login.Name = "btn_login"
        Me.btn_login.Size = New System.Drawing.Size(76, 24)
        Me.btn_login.TabIndex = 2
        Me.btn_login.Text = "Login"
        Me.btn_login.UseVisualStyleBackColor = True
        '
        'col_title
        '
        Me.col_title.Text = "Title"
        Me.col_title.Width = 100
        '
        'col_url
        '
        Me.col_url.Text = "Website Address"
        Me.col_url.Width = 150
        '
        'col_username
        '
        Me.col_username.Text = "Username"
        Me.col_username.Width = 85
        '
        'col_password
        '
        Me.col_password.Text = "Password"
        Me.col_password.Width = 85
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(388, 356)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(84, 24)
        Me.btn_ok.TabIndex = 1
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 390)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.tp_general.ResumeLayout(False)
        Me.tp_popup.ResumeLayout(False)
        Me.tp_history.ResumeLayout(False)
        Me.tp_formwizard.ResumeLayout(False)
        Me.tp_password.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tp_general As System.Windows.Forms.TabPage
    Friend WithEvents tp_popup As System.Windows.Forms.TabPage
    Friend WithEvents tp_history As System.Windows.Forms.TabPage
    Friend WithEvents tp_formwizard As System.Windows.Forms.TabPage
    Friend WithEvents tp_password As System.Windows.Forms.TabPage
    Friend WithEvents lbl_StartPage1 As System.Windows.Forms.Label
    Friend WithEvents txtbox_StartPage1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_StartPage2 As System.Windows.Forms.Label
    Friend WithEvents txtbox_StartPage2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_StartPage3 As System.Windows.Forms.Label
    Friend WithEvents txtbox_StartPage3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_StartPage4 As System.Windows.Forms.Label
    Friend WithEvents txtbox_StartPage4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_StartPage5 As System.Windows.Forms.Label
    Friend WithEvents txtbox_StartPage5 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_WeatherZipCode As System.Windows.Forms.Label
    Friend WithEvents txtbox_WeatherZipCode As System.Windows.Forms.TextBox
    Friend WithEvents ch_PopupBlockerOn As System.Windows.Forms.CheckBox
    Friend WithEvents ch_BlockAllPopups As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_addresses As System.Windows.Forms.Label
    Friend WithEvents lb_addresses As System.Windows.Forms.ListBox
    Friend WithEvents lbl_searches As System.Windows.Forms.Label
    Friend WithEvents lb_searches As System.Windows.Forms.ListBox
    Friend WithEvents lbl_firstname As System.Windows.Forms.Label
    Friend WithEvents txtbox_firstname As System.Windows.Forms.TextBox
    Friend WithEvents lbl_lastname As System.Windows.Forms.Label
    Friend WithEvents txtbox_lastname As System.Windows.Forms.TextBox
    Friend WithEvents lbl_address1 As System.Windows.Forms.Label
    Friend WithEvents txtbox_address1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_address2 As System.Windows.Forms.Label
    Friend WithEvents txtbox_address2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_city As System.Windows.Forms.Label
    Friend WithEvents txtbox_city As System.Windows.Forms.TextBox
    Friend WithEvents lbl_state As System.Windows.Forms.Label
    Friend WithEvents txtbox_state As System.Windows.Forms.TextBox
    Friend WithEvents lbl_zip As System.Windows.Forms.Label
    Friend WithEvents txtbox_zip As System.Windows.Forms.TextBox
    Friend WithEvents lbl_email As System.Windows.Forms.Label
    Friend WithEvents txtbox_email As System.Windows.Forms.TextBox
    Friend WithEvents lbl_h_phone As System.Windows.Forms.Label
    Friend WithEvents txtbox_h_phone As System.Windows.Forms.TextBox
    Friend WithEvents lbl_w_phone As System.Windows.Forms.Label
    Friend WithEvents txtbox_w_phone As System.Windows.Forms.TextBox
    Friend WithEvents lbl_cc_holders_name As System.Windows.Forms.Label
    Friend WithEvents txtbox_cc_holders_name As System.Windows.Forms.TextBox
    Friend WithEvents lbl_cc_type As System.Windows.Forms.Label
    Friend WithEvents txtbox_cc_type As System.Windows.Forms.TextBox
    Friend WithEvents lbl_cc_no As System.Windows.Forms.Label
    Friend WithEvents txtbox_cc_no As System.Windows.Forms.TextBox
    Friend WithEvents lbl_cc_exp_mo As System.Windows.Forms.Label
    Friend WithEvents txtbox_cc_exp_mo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_cc_exp_year As System.Windows.Forms.Label
    Friend WithEvents txtbox_cc_exp_year As System.Windows.Forms.TextBox
    Friend WithEvents lbl_cvv2 As System.Windows.Forms.Label
    Friend WithEvents txtbox_cvv2 As System.Windows.Forms.TextBox
    Friend WithEvents lv_records As System.Windows.Forms.ListView
    Friend WithEvents btn_edit As System.Windows.Forms.Button
    Friend WithEvents btn_login As System.Windows.Forms.Button
    Friend WithEvents col_title As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_url As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_username As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_password As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_ok As System.Windows.Forms.Button
End Class
