<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDBConversion
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblStep1Title = New System.Windows.Forms.Label()
        Me.lblStep1State = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblStep2State = New System.Windows.Forms.Label()
        Me.lblStep2Title = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblStep3State = New System.Windows.Forms.Label()
        Me.lblStep3Title = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblStep4State = New System.Windows.Forms.Label()
        Me.lblStep4Title = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.lblWrk1 = New System.Windows.Forms.Label()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.lblStep1Detail = New System.Windows.Forms.Label()
        Me.lblStep2Detail = New System.Windows.Forms.Label()
        Me.lblStep3Detail = New System.Windows.Forms.Label()
        Me.lblStep4Detail = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblNewVer = New System.Windows.Forms.Label()
        Me.lblNewFileName = New System.Windows.Forms.Label()
        Me.lblOldVer = New System.Windows.Forms.Label()
        Me.lblOldFileName = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNewFileNameTitle = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblOldFileNameTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRun
        '
        Me.btnRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRun.Location = New System.Drawing.Point(482, 369)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(96, 34)
        Me.btnRun.TabIndex = 0
        Me.btnRun.Text = "開始"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'btnQuit
        '
        Me.btnQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuit.Location = New System.Drawing.Point(584, 369)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(96, 34)
        Me.btnQuit.TabIndex = 1
        Me.btnQuit.Text = "取り消し"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(1, 409)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(3)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(688, 20)
        Me.lblMessage.TabIndex = 4
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep1Title
        '
        Me.lblStep1Title.BackColor = System.Drawing.Color.LightBlue
        Me.lblStep1Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep1Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep1Title.Location = New System.Drawing.Point(118, 51)
        Me.lblStep1Title.Name = "lblStep1Title"
        Me.lblStep1Title.Size = New System.Drawing.Size(350, 20)
        Me.lblStep1Title.TabIndex = 0
        Me.lblStep1Title.Text = "ＭＤＢファイルバックアップ"
        Me.lblStep1Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStep1State
        '
        Me.lblStep1State.BackColor = System.Drawing.Color.LightSalmon
        Me.lblStep1State.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep1State.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep1State.Location = New System.Drawing.Point(40, 51)
        Me.lblStep1State.Name = "lblStep1State"
        Me.lblStep1State.Size = New System.Drawing.Size(72, 53)
        Me.lblStep1State.TabIndex = 1
        Me.lblStep1State.Text = "完了！"
        Me.lblStep1State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(43, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(519, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "STEP 1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(43, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(519, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "STEP 2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStep2State
        '
        Me.lblStep2State.BackColor = System.Drawing.Color.LightSalmon
        Me.lblStep2State.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep2State.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep2State.Location = New System.Drawing.Point(40, 124)
        Me.lblStep2State.Name = "lblStep2State"
        Me.lblStep2State.Size = New System.Drawing.Size(72, 68)
        Me.lblStep2State.TabIndex = 6
        Me.lblStep2State.Text = "完了！"
        Me.lblStep2State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep2Title
        '
        Me.lblStep2Title.BackColor = System.Drawing.Color.LightBlue
        Me.lblStep2Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep2Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep2Title.Location = New System.Drawing.Point(118, 124)
        Me.lblStep2Title.Name = "lblStep2Title"
        Me.lblStep2Title.Size = New System.Drawing.Size(350, 20)
        Me.lblStep2Title.TabIndex = 5
        Me.lblStep2Title.Text = "テーブル拡張"
        Me.lblStep2Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(40, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(519, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "STEP 3"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStep3State
        '
        Me.lblStep3State.BackColor = System.Drawing.Color.LightSalmon
        Me.lblStep3State.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep3State.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep3State.Location = New System.Drawing.Point(40, 212)
        Me.lblStep3State.Name = "lblStep3State"
        Me.lblStep3State.Size = New System.Drawing.Size(72, 53)
        Me.lblStep3State.TabIndex = 9
        Me.lblStep3State.Text = "完了！"
        Me.lblStep3State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep3Title
        '
        Me.lblStep3Title.BackColor = System.Drawing.Color.LightBlue
        Me.lblStep3Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep3Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep3Title.Location = New System.Drawing.Point(118, 212)
        Me.lblStep3Title.Name = "lblStep3Title"
        Me.lblStep3Title.Size = New System.Drawing.Size(350, 20)
        Me.lblStep3Title.TabIndex = 8
        Me.lblStep3Title.Text = "データ拡張"
        Me.lblStep3Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(40, 265)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(519, 20)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "STEP 4"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStep4State
        '
        Me.lblStep4State.BackColor = System.Drawing.Color.LightSalmon
        Me.lblStep4State.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep4State.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep4State.Location = New System.Drawing.Point(40, 285)
        Me.lblStep4State.Name = "lblStep4State"
        Me.lblStep4State.Size = New System.Drawing.Size(72, 53)
        Me.lblStep4State.TabIndex = 12
        Me.lblStep4State.Text = "完了！"
        Me.lblStep4State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep4Title
        '
        Me.lblStep4Title.BackColor = System.Drawing.Color.LightBlue
        Me.lblStep4Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep4Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep4Title.Location = New System.Drawing.Point(118, 285)
        Me.lblStep4Title.Name = "lblStep4Title"
        Me.lblStep4Title.Size = New System.Drawing.Size(350, 20)
        Me.lblStep4Title.TabIndex = 11
        Me.lblStep4Title.Text = "後処理"
        Me.lblStep4Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStart
        '
        Me.lblStart.BackColor = System.Drawing.SystemColors.Control
        Me.lblStart.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStart.Location = New System.Drawing.Point(1, 2)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(54, 20)
        Me.lblStart.TabIndex = 14
        Me.lblStart.Text = "開始"
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWrk1
        '
        Me.lblWrk1.BackColor = System.Drawing.SystemColors.Control
        Me.lblWrk1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWrk1.Location = New System.Drawing.Point(22, 21)
        Me.lblWrk1.Name = "lblWrk1"
        Me.lblWrk1.Size = New System.Drawing.Size(15, 328)
        Me.lblWrk1.TabIndex = 15
        Me.lblWrk1.Text = "｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜｜▼"
        Me.lblWrk1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEnd
        '
        Me.lblEnd.BackColor = System.Drawing.SystemColors.Control
        Me.lblEnd.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEnd.Location = New System.Drawing.Point(1, 349)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(54, 20)
        Me.lblEnd.TabIndex = 16
        Me.lblEnd.Text = "終了"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStep1Detail
        '
        Me.lblStep1Detail.BackColor = System.Drawing.Color.LightYellow
        Me.lblStep1Detail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep1Detail.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep1Detail.Location = New System.Drawing.Point(118, 71)
        Me.lblStep1Detail.Name = "lblStep1Detail"
        Me.lblStep1Detail.Size = New System.Drawing.Size(350, 33)
        Me.lblStep1Detail.TabIndex = 17
        Me.lblStep1Detail.Text = "MDBファイルのバックアップをします。"
        Me.lblStep1Detail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStep2Detail
        '
        Me.lblStep2Detail.BackColor = System.Drawing.Color.LightYellow
        Me.lblStep2Detail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep2Detail.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep2Detail.Location = New System.Drawing.Point(118, 144)
        Me.lblStep2Detail.Name = "lblStep2Detail"
        Me.lblStep2Detail.Size = New System.Drawing.Size(350, 48)
        Me.lblStep2Detail.TabIndex = 18
        Me.lblStep2Detail.Text = "テーブルの拡張を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「かな」の追加、買ったものの管理で使用するテーブルを作成しています。"
        '
        'lblStep3Detail
        '
        Me.lblStep3Detail.BackColor = System.Drawing.Color.LightYellow
        Me.lblStep3Detail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep3Detail.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep3Detail.Location = New System.Drawing.Point(118, 232)
        Me.lblStep3Detail.Name = "lblStep3Detail"
        Me.lblStep3Detail.Size = New System.Drawing.Size(350, 33)
        Me.lblStep3Detail.TabIndex = 19
        Me.lblStep3Detail.Text = "テーブルの登録内容を設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「かな」に初期値として名称を設定します。"
        '
        'lblStep4Detail
        '
        Me.lblStep4Detail.BackColor = System.Drawing.Color.LightYellow
        Me.lblStep4Detail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStep4Detail.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStep4Detail.Location = New System.Drawing.Point(118, 305)
        Me.lblStep4Detail.Name = "lblStep4Detail"
        Me.lblStep4Detail.Size = New System.Drawing.Size(350, 33)
        Me.lblStep4Detail.TabIndex = 20
        Me.lblStep4Detail.Text = "後処理を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用したファイル、メモリの開放を行います。"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblNewVer)
        Me.Panel1.Controls.Add(Me.lblNewFileName)
        Me.Panel1.Controls.Add(Me.lblOldVer)
        Me.Panel1.Controls.Add(Me.lblOldFileName)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblNewFileNameTitle)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblOldFileNameTitle)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(482, 51)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(198, 287)
        Me.Panel1.TabIndex = 21
        '
        'lblNewVer
        '
        Me.lblNewVer.BackColor = System.Drawing.SystemColors.Control
        Me.lblNewVer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNewVer.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNewVer.Location = New System.Drawing.Point(106, 208)
        Me.lblNewVer.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblNewVer.Name = "lblNewVer"
        Me.lblNewVer.Size = New System.Drawing.Size(86, 20)
        Me.lblNewVer.TabIndex = 24
        Me.lblNewVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNewFileName
        '
        Me.lblNewFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblNewFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNewFileName.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNewFileName.Location = New System.Drawing.Point(3, 185)
        Me.lblNewFileName.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblNewFileName.Name = "lblNewFileName"
        Me.lblNewFileName.Size = New System.Drawing.Size(189, 20)
        Me.lblNewFileName.TabIndex = 23
        Me.lblNewFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOldVer
        '
        Me.lblOldVer.BackColor = System.Drawing.SystemColors.Control
        Me.lblOldVer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOldVer.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOldVer.Location = New System.Drawing.Point(106, 71)
        Me.lblOldVer.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblOldVer.Name = "lblOldVer"
        Me.lblOldVer.Size = New System.Drawing.Size(86, 20)
        Me.lblOldVer.TabIndex = 22
        Me.lblOldVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOldFileName
        '
        Me.lblOldFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblOldFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOldFileName.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOldFileName.Location = New System.Drawing.Point(3, 48)
        Me.lblOldFileName.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblOldFileName.Name = "lblOldFileName"
        Me.lblOldFileName.Size = New System.Drawing.Size(189, 20)
        Me.lblOldFileName.TabIndex = 21
        Me.lblOldFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 208)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "データバージョン"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNewFileNameTitle
        '
        Me.lblNewFileNameTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblNewFileNameTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNewFileNameTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNewFileNameTitle.Location = New System.Drawing.Point(3, 162)
        Me.lblNewFileNameTitle.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblNewFileNameTitle.Name = "lblNewFileNameTitle"
        Me.lblNewFileNameTitle.Size = New System.Drawing.Size(75, 20)
        Me.lblNewFileNameTitle.TabIndex = 19
        Me.lblNewFileNameTitle.Text = "ファイル名"
        Me.lblNewFileNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightGray
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 139)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(189, 20)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "変換後ファイル情報"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 71)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "データバージョン"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOldFileNameTitle
        '
        Me.lblOldFileNameTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblOldFileNameTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOldFileNameTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOldFileNameTitle.Location = New System.Drawing.Point(3, 26)
        Me.lblOldFileNameTitle.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblOldFileNameTitle.Name = "lblOldFileNameTitle"
        Me.lblOldFileNameTitle.Size = New System.Drawing.Size(131, 20)
        Me.lblOldFileNameTitle.TabIndex = 16
        Me.lblOldFileNameTitle.Text = "バックアップファイル名"
        Me.lblOldFileNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightGray
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "変換前ファイル情報"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmDBConversion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 432)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblStep4Detail)
        Me.Controls.Add(Me.lblStep3Detail)
        Me.Controls.Add(Me.lblStep2Detail)
        Me.Controls.Add(Me.lblStep1Detail)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.lblWrk1)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblStep4State)
        Me.Controls.Add(Me.lblStep4Title)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblStep3State)
        Me.Controls.Add(Me.lblStep3Title)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblStep2State)
        Me.Controls.Add(Me.lblStep2Title)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblStep1State)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblStep1Title)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btnRun)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBConversion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "データファイル・コンバート（Ver 1.04　→　1.05）"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblStep1Title As System.Windows.Forms.Label
    Friend WithEvents lblStep1State As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblStep2State As System.Windows.Forms.Label
    Friend WithEvents lblStep2Title As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStep3State As System.Windows.Forms.Label
    Friend WithEvents lblStep3Title As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblStep4State As System.Windows.Forms.Label
    Friend WithEvents lblStep4Title As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents lblWrk1 As System.Windows.Forms.Label
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lblStep1Detail As System.Windows.Forms.Label
    Friend WithEvents lblStep2Detail As System.Windows.Forms.Label
    Friend WithEvents lblStep3Detail As System.Windows.Forms.Label
    Friend WithEvents lblStep4Detail As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNewFileNameTitle As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblOldFileNameTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNewVer As System.Windows.Forms.Label
    Friend WithEvents lblNewFileName As System.Windows.Forms.Label
    Friend WithEvents lblOldVer As System.Windows.Forms.Label
    Friend WithEvents lblOldFileName As System.Windows.Forms.Label

End Class
