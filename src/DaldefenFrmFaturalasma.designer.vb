<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DaldefenFrmFaturalasma
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DaldefenFrmFaturalasma))
        Dim EditorButtonImageOptions15 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions16 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions17 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtFatFisTip = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtEvrakNo3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtEvrakNo2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtEvrakNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtVadeTarihi = New DevExpress.XtraEditors.DateEdit()
        Me.txtTarih = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtVerHesNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTcKimlikNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.txtVerDaire = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCarKod = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCarUnvan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ButtonEdit2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.TextEdit8 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBelgeTipi = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtGonderimSekli = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtSipNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtSipTar = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtIrsSaat = New DevExpress.XtraEditors.DateEdit()
        Me.txtIrsTar = New DevExpress.XtraEditors.DateEdit()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.txtOzKod3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzKod1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzKod2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.txtAciklama3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAciklama2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAciklama = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtFatFisTip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEvrakNo3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEvrakNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEvrakNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVadeTarihi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVadeTarihi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtVerHesNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTcKimlikNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVerDaire.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCarKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCarUnvan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBelgeTipi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGonderimSekli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSipNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSipTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIrsSaat.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIrsSaat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIrsTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIrsTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.txtOzKod3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzKod1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzKod2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtAciklama3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAciklama2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txtFatFisTip)
        Me.GroupControl1.Controls.Add(Me.txtEvrakNo3)
        Me.GroupControl1.Controls.Add(Me.txtEvrakNo2)
        Me.GroupControl1.Controls.Add(Me.txtEvrakNo)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.txtVadeTarihi)
        Me.GroupControl1.Controls.Add(Me.txtTarih)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(201, 214)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Fatura Bilgileri"
        '
        'txtFatFisTip
        '
        Me.txtFatFisTip.Location = New System.Drawing.Point(93, 159)
        Me.txtFatFisTip.Name = "txtFatFisTip"
        Me.txtFatFisTip.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtFatFisTip.Size = New System.Drawing.Size(100, 20)
        Me.txtFatFisTip.TabIndex = 5
        '
        'txtEvrakNo3
        '
        Me.txtEvrakNo3.Location = New System.Drawing.Point(93, 107)
        Me.txtEvrakNo3.Name = "txtEvrakNo3"
        Me.txtEvrakNo3.Size = New System.Drawing.Size(100, 20)
        Me.txtEvrakNo3.TabIndex = 3
        '
        'txtEvrakNo2
        '
        Me.txtEvrakNo2.Location = New System.Drawing.Point(93, 81)
        Me.txtEvrakNo2.Name = "txtEvrakNo2"
        Me.txtEvrakNo2.Size = New System.Drawing.Size(100, 20)
        Me.txtEvrakNo2.TabIndex = 2
        '
        'txtEvrakNo
        '
        Me.txtEvrakNo.Location = New System.Drawing.Point(93, 55)
        Me.txtEvrakNo.Name = "txtEvrakNo"
        Me.txtEvrakNo.Size = New System.Drawing.Size(100, 20)
        Me.txtEvrakNo.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(7, 110)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl4.TabIndex = 1
        Me.LabelControl4.Text = "Evrak No"
        '
        'txtVadeTarihi
        '
        Me.txtVadeTarihi.EditValue = Nothing
        Me.txtVadeTarihi.Location = New System.Drawing.Point(93, 133)
        Me.txtVadeTarihi.Name = "txtVadeTarihi"
        Me.txtVadeTarihi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtVadeTarihi.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtVadeTarihi.Size = New System.Drawing.Size(100, 20)
        Me.txtVadeTarihi.TabIndex = 4
        '
        'txtTarih
        '
        Me.txtTarih.EditValue = Nothing
        Me.txtTarih.Location = New System.Drawing.Point(93, 29)
        Me.txtTarih.Name = "txtTarih"
        Me.txtTarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTarih.Size = New System.Drawing.Size(100, 20)
        Me.txtTarih.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(7, 84)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "B.İşlem No"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(7, 162)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl6.TabIndex = 1
        Me.LabelControl6.Text = "Fatura Fiş Tipi"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(7, 136)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl5.TabIndex = 1
        Me.LabelControl5.Text = "Vade Tarihi"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 58)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Fatura No"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(7, 32)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Fatura Tarihi"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.txtVerHesNo)
        Me.GroupControl2.Controls.Add(Me.LabelControl24)
        Me.GroupControl2.Controls.Add(Me.txtTcKimlikNo)
        Me.GroupControl2.Controls.Add(Me.LabelControl25)
        Me.GroupControl2.Controls.Add(Me.txtVerDaire)
        Me.GroupControl2.Controls.Add(Me.LabelControl23)
        Me.GroupControl2.Controls.Add(Me.txtCarKod)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.txtCarUnvan)
        Me.GroupControl2.Controls.Add(Me.LabelControl8)
        Me.GroupControl2.Location = New System.Drawing.Point(219, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(481, 133)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Cari Bilgileri"
        '
        'txtVerHesNo
        '
        Me.txtVerHesNo.Location = New System.Drawing.Point(283, 81)
        Me.txtVerHesNo.Name = "txtVerHesNo"
        Me.txtVerHesNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtVerHesNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtVerHesNo.Properties.ReadOnly = True
        Me.txtVerHesNo.Size = New System.Drawing.Size(188, 20)
        Me.txtVerHesNo.TabIndex = 3
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(273, 84)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl24.TabIndex = 1
        Me.LabelControl24.Text = "-"
        '
        'txtTcKimlikNo
        '
        Me.txtTcKimlikNo.Location = New System.Drawing.Point(104, 107)
        Me.txtTcKimlikNo.Name = "txtTcKimlikNo"
        Me.txtTcKimlikNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtTcKimlikNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtTcKimlikNo.Properties.ReadOnly = True
        Me.txtTcKimlikNo.Size = New System.Drawing.Size(163, 20)
        Me.txtTcKimlikNo.TabIndex = 4
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(10, 110)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl25.TabIndex = 1
        Me.LabelControl25.Text = "T.C. Kimlik No"
        '
        'txtVerDaire
        '
        Me.txtVerDaire.Location = New System.Drawing.Point(104, 81)
        Me.txtVerDaire.Name = "txtVerDaire"
        Me.txtVerDaire.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtVerDaire.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtVerDaire.Properties.ReadOnly = True
        Me.txtVerDaire.Size = New System.Drawing.Size(163, 20)
        Me.txtVerDaire.TabIndex = 2
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(10, 84)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl23.TabIndex = 1
        Me.LabelControl23.Text = "Vergi Dairesi / No"
        '
        'txtCarKod
        '
        Me.txtCarKod.Location = New System.Drawing.Point(104, 29)
        Me.txtCarKod.Name = "txtCarKod"
        Me.txtCarKod.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtCarKod.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtCarKod.Properties.ReadOnly = True
        Me.txtCarKod.Size = New System.Drawing.Size(163, 20)
        Me.txtCarKod.TabIndex = 0
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(10, 32)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl7.TabIndex = 1
        Me.LabelControl7.Text = "Cari Kodu"
        '
        'txtCarUnvan
        '
        Me.txtCarUnvan.Location = New System.Drawing.Point(104, 55)
        Me.txtCarUnvan.Name = "txtCarUnvan"
        Me.txtCarUnvan.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtCarUnvan.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtCarUnvan.Properties.ReadOnly = True
        Me.txtCarUnvan.Size = New System.Drawing.Size(367, 20)
        Me.txtCarUnvan.TabIndex = 1
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(10, 58)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl8.TabIndex = 1
        Me.LabelControl8.Text = "Ünvanı"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(408, 342)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl10.TabIndex = 1
        Me.LabelControl10.Text = "-"
        Me.LabelControl10.Visible = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(243, 342)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl9.TabIndex = 1
        Me.LabelControl9.Text = "Sipariş Tarihi / No"
        Me.LabelControl9.Visible = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(243, 368)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(98, 13)
        Me.LabelControl11.TabIndex = 1
        Me.LabelControl11.Text = "İrsaliye Tarihi / Saati"
        Me.LabelControl11.Visible = False
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.ButtonEdit2)
        Me.GroupControl3.Controls.Add(Me.TextEdit8)
        Me.GroupControl3.Controls.Add(Me.LabelControl13)
        Me.GroupControl3.Controls.Add(Me.LabelControl15)
        Me.GroupControl3.Controls.Add(Me.LabelControl14)
        Me.GroupControl3.Controls.Add(Me.LabelControl12)
        Me.GroupControl3.Controls.Add(Me.txtBelgeTipi)
        Me.GroupControl3.Controls.Add(Me.txtGonderimSekli)
        Me.GroupControl3.Location = New System.Drawing.Point(219, 149)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(481, 77)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Elektronik Fatura"
        '
        'ButtonEdit2
        '
        Me.ButtonEdit2.Location = New System.Drawing.Point(104, 52)
        Me.ButtonEdit2.Name = "ButtonEdit2"
        Me.ButtonEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.ButtonEdit2.Size = New System.Drawing.Size(163, 20)
        Me.ButtonEdit2.TabIndex = 2
        '
        'TextEdit8
        '
        Me.TextEdit8.Location = New System.Drawing.Point(283, 52)
        Me.TextEdit8.Name = "TextEdit8"
        Me.TextEdit8.Size = New System.Drawing.Size(188, 20)
        Me.TextEdit8.TabIndex = 3
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(283, 29)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl13.TabIndex = 1
        Me.LabelControl13.Text = "Gönderim Şekli"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(273, 55)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl15.TabIndex = 1
        Me.LabelControl15.Text = "-"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(14, 55)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl14.TabIndex = 1
        Me.LabelControl14.Text = "E-Posta / Tel."
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(14, 29)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl12.TabIndex = 1
        Me.LabelControl12.Text = "Belge Tipi"
        '
        'txtBelgeTipi
        '
        Me.txtBelgeTipi.Location = New System.Drawing.Point(104, 26)
        Me.txtBelgeTipi.Name = "txtBelgeTipi"
        Me.txtBelgeTipi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtBelgeTipi.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Name1", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("name", "Belge Tipi Seçiniz ...")})
        Me.txtBelgeTipi.Properties.NullText = ""
        Me.txtBelgeTipi.Properties.PopupSizeable = False
        Me.txtBelgeTipi.Size = New System.Drawing.Size(163, 20)
        Me.txtBelgeTipi.TabIndex = 0
        '
        'txtGonderimSekli
        '
        Me.txtGonderimSekli.Location = New System.Drawing.Point(371, 26)
        Me.txtGonderimSekli.Name = "txtGonderimSekli"
        Me.txtGonderimSekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtGonderimSekli.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Name3", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("name", "Seçim Yapınız ...")})
        Me.txtGonderimSekli.Properties.NullText = ""
        Me.txtGonderimSekli.Properties.PopupSizeable = False
        Me.txtGonderimSekli.Size = New System.Drawing.Size(100, 20)
        Me.txtGonderimSekli.TabIndex = 1
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(408, 368)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl22.TabIndex = 1
        Me.LabelControl22.Text = "-"
        Me.LabelControl22.Visible = False
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton2.Location = New System.Drawing.Point(600, 340)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(100, 73)
        Me.SimpleButton2.TabIndex = 6
        Me.SimpleButton2.Text = "İptal"
        '
        'txtSipNo
        '
        Me.txtSipNo.Location = New System.Drawing.Point(418, 339)
        Me.txtSipNo.Name = "txtSipNo"
        Me.txtSipNo.Size = New System.Drawing.Size(67, 20)
        Me.txtSipNo.TabIndex = 3
        Me.txtSipNo.Visible = False
        '
        'txtSipTar
        '
        Me.txtSipTar.Location = New System.Drawing.Point(349, 339)
        Me.txtSipTar.Name = "txtSipTar"
        Me.txtSipTar.Size = New System.Drawing.Size(48, 20)
        Me.txtSipTar.TabIndex = 3
        Me.txtSipTar.Visible = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(494, 340)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(100, 73)
        Me.SimpleButton1.TabIndex = 5
        Me.SimpleButton1.Text = "Kaydet"
        '
        'txtIrsSaat
        '
        Me.txtIrsSaat.EditValue = Nothing
        Me.txtIrsSaat.Location = New System.Drawing.Point(418, 365)
        Me.txtIrsSaat.Name = "txtIrsSaat"
        Me.txtIrsSaat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtIrsSaat.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtIrsSaat.Properties.DisplayFormat.FormatString = "t"
        Me.txtIrsSaat.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtIrsSaat.Properties.EditFormat.FormatString = "t"
        Me.txtIrsSaat.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtIrsSaat.Properties.Mask.EditMask = "t"
        Me.txtIrsSaat.Size = New System.Drawing.Size(67, 20)
        Me.txtIrsSaat.TabIndex = 2
        Me.txtIrsSaat.Visible = False
        '
        'txtIrsTar
        '
        Me.txtIrsTar.EditValue = Nothing
        Me.txtIrsTar.Location = New System.Drawing.Point(349, 365)
        Me.txtIrsTar.Name = "txtIrsTar"
        Me.txtIrsTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtIrsTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtIrsTar.Size = New System.Drawing.Size(48, 20)
        Me.txtIrsTar.TabIndex = 2
        Me.txtIrsTar.Visible = False
        '
        'GroupControl5
        '
        Me.GroupControl5.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl5.Controls.Add(Me.txtOzKod3)
        Me.GroupControl5.Controls.Add(Me.txtOzKod1)
        Me.GroupControl5.Controls.Add(Me.txtOzKod2)
        Me.GroupControl5.Controls.Add(Me.LabelControl16)
        Me.GroupControl5.Controls.Add(Me.LabelControl17)
        Me.GroupControl5.Controls.Add(Me.LabelControl18)
        Me.GroupControl5.Location = New System.Drawing.Point(492, 230)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(208, 103)
        Me.GroupControl5.TabIndex = 4
        Me.GroupControl5.Text = "Özel Kodlar"
        '
        'txtOzKod3
        '
        Me.txtOzKod3.Location = New System.Drawing.Point(81, 78)
        Me.txtOzKod3.Name = "txtOzKod3"
        Me.txtOzKod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions15, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzKod3.Properties.MaxLength = 10
        Me.txtOzKod3.Size = New System.Drawing.Size(117, 20)
        Me.txtOzKod3.TabIndex = 2
        '
        'txtOzKod1
        '
        Me.txtOzKod1.Location = New System.Drawing.Point(81, 26)
        Me.txtOzKod1.Name = "txtOzKod1"
        Me.txtOzKod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzKod1.Properties.MaxLength = 10
        Me.txtOzKod1.Size = New System.Drawing.Size(117, 20)
        Me.txtOzKod1.TabIndex = 0
        '
        'txtOzKod2
        '
        Me.txtOzKod2.Location = New System.Drawing.Point(81, 52)
        Me.txtOzKod2.Name = "txtOzKod2"
        Me.txtOzKod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions17, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzKod2.Properties.MaxLength = 10
        Me.txtOzKod2.Size = New System.Drawing.Size(117, 20)
        Me.txtOzKod2.TabIndex = 1
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(10, 29)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl16.TabIndex = 1
        Me.LabelControl16.Text = "Özel Kod 1"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(10, 55)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl17.TabIndex = 1
        Me.LabelControl17.Text = "Özel Kod 2"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(10, 81)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl18.TabIndex = 1
        Me.LabelControl18.Text = "Özel Kod 3"
        '
        'GroupControl4
        '
        Me.GroupControl4.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl4.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl4.Controls.Add(Me.txtAciklama3)
        Me.GroupControl4.Controls.Add(Me.LabelControl21)
        Me.GroupControl4.Controls.Add(Me.txtAciklama2)
        Me.GroupControl4.Controls.Add(Me.LabelControl20)
        Me.GroupControl4.Controls.Add(Me.txtAciklama)
        Me.GroupControl4.Controls.Add(Me.LabelControl19)
        Me.GroupControl4.Location = New System.Drawing.Point(12, 230)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(474, 103)
        Me.GroupControl4.TabIndex = 3
        Me.GroupControl4.Text = "Açıklamalar"
        '
        'txtAciklama3
        '
        Me.txtAciklama3.Location = New System.Drawing.Point(93, 78)
        Me.txtAciklama3.Name = "txtAciklama3"
        Me.txtAciklama3.Size = New System.Drawing.Size(376, 20)
        Me.txtAciklama3.TabIndex = 2
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(7, 81)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl21.TabIndex = 1
        Me.LabelControl21.Text = "Açıklama 3"
        '
        'txtAciklama2
        '
        Me.txtAciklama2.Location = New System.Drawing.Point(93, 52)
        Me.txtAciklama2.Name = "txtAciklama2"
        Me.txtAciklama2.Size = New System.Drawing.Size(376, 20)
        Me.txtAciklama2.TabIndex = 1
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(7, 55)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl20.TabIndex = 1
        Me.LabelControl20.Text = "Açıklama 2"
        '
        'txtAciklama
        '
        Me.txtAciklama.Location = New System.Drawing.Point(93, 26)
        Me.txtAciklama.Name = "txtAciklama"
        Me.txtAciklama.Size = New System.Drawing.Size(376, 20)
        Me.txtAciklama.TabIndex = 0
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(7, 29)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl19.TabIndex = 1
        Me.LabelControl19.Text = "Açıklama 1"
        '
        'DaldefenFrmFaturalasma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 419)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.txtSipNo)
        Me.Controls.Add(Me.txtSipTar)
        Me.Controls.Add(Me.LabelControl22)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.txtIrsSaat)
        Me.Controls.Add(Me.txtIrsTar)
        Me.Controls.Add(Me.GroupControl5)
        Me.Controls.Add(Me.GroupControl4)
        Me.Controls.Add(Me.LabelControl11)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.LabelControl9)
        Me.IconOptions.Image = My.Resources.Resources.fatura24
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DaldefenFrmFaturalasma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fatura Bilgileri"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtFatFisTip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEvrakNo3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEvrakNo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEvrakNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVadeTarihi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVadeTarihi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtVerHesNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTcKimlikNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVerDaire.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCarKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCarUnvan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBelgeTipi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGonderimSekli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSipNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSipTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIrsSaat.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIrsSaat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIrsTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIrsTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.txtOzKod3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzKod1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOzKod2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.txtAciklama3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAciklama2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAciklama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtFatFisTip As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtEvrakNo3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEvrakNo2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEvrakNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVadeTarihi As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtTarih As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCarKod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSipNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSipTar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCarUnvan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtIrsTar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtIrsSaat As DevExpress.XtraEditors.DateEdit
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ButtonEdit2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents TextEdit8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtAciklama3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAciklama2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtOzKod3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtOzKod1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtOzKod2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVerHesNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTcKimlikNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtVerDaire As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtBelgeTipi As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtGonderimSekli As DevExpress.XtraEditors.LookUpEdit
End Class
