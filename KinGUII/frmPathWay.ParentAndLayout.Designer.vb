Partial Class frmPathWay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeParentAndLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPathWay))
        ' 
        ' KinGUIIArrow12
        ' 
        Me.KinGUIIArrow12.TabIndex = 5
        Dim KinGUIIArrow121 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow121.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        KinGUIIArrow121.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow121.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A2
        KinGUIIArrow121.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow121.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow12.XML_Info = KinGUIIArrow121
        ' 
        ' KinGUIIArrow17
        ' 
        Me.KinGUIIArrow17.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow17.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow17.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow17.Location = New System.Drawing.Point(410, 433)
        Me.KinGUIIArrow17.MetaboliteCompartment = Me.CmpC3
        Me.KinGUIIArrow17.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        Me.KinGUIIArrow17.Name = "KinGUIIArrow17"
        Me.KinGUIIArrow17.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow17.ParentCompartment = Me.CmpB2
        Me.KinGUIIArrow17.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        Me.KinGUIIArrow17.Size = New System.Drawing.Size(110, 94)
        Me.KinGUIIArrow17.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow17.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow17.TabIndex = 5
        Dim KinGUIIArrow171 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow171.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        KinGUIIArrow171.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow171.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        KinGUIIArrow171.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow171.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow17.XML_Info = KinGUIIArrow171
        ' 
        ' KinGUIIArrow35
        ' 
        Me.KinGUIIArrow35.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow35.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow35.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow35.Location = New System.Drawing.Point(791, 268)
        Me.KinGUIIArrow35.MetaboliteCompartment = Me.SinkD1
        Me.KinGUIIArrow35.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.KinGUIIArrow35.Name = "KinGUIIArrow35"
        Me.KinGUIIArrow35.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow35.ParentCompartment = Me.CmpD1
        Me.KinGUIIArrow35.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.D1
        Me.KinGUIIArrow35.Size = New System.Drawing.Size(57, 47)
        Me.KinGUIIArrow35.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow35.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow35.TabIndex = 5
        Dim KinGUIIArrow351 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow351.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        KinGUIIArrow351.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow351.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.D1
        KinGUIIArrow351.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow351.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow35.XML_Info = KinGUIIArrow351
        ' 
        ' KinGUIIArrow29
        ' 
        Me.KinGUIIArrow29.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow29.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow29.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow29.Location = New System.Drawing.Point(558, 269)
        Me.KinGUIIArrow29.MetaboliteCompartment = Me.SinkC1
        Me.KinGUIIArrow29.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.KinGUIIArrow29.Name = "KinGUIIArrow29"
        Me.KinGUIIArrow29.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow29.ParentCompartment = Me.CmpC1
        Me.KinGUIIArrow29.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        Me.KinGUIIArrow29.Size = New System.Drawing.Size(57, 47)
        Me.KinGUIIArrow29.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow29.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow29.TabIndex = 5
        Dim KinGUIIArrow291 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow291.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        KinGUIIArrow291.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow291.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        KinGUIIArrow291.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow291.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow29.XML_Info = KinGUIIArrow291
        ' 
        ' ArrowA0Sink
        ' 
        Me.ArrowA0Sink.ArrowColor = System.Drawing.Color.Gray
        Me.ArrowA0Sink.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.ArrowA0Sink.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.ArrowA0Sink.Location = New System.Drawing.Point(551, 68)
        Me.ArrowA0Sink.MetaboliteCompartment = Me.SinkA0
        Me.ArrowA0Sink.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.ArrowA0Sink.Name = "ArrowA0Sink"
        Me.ArrowA0Sink.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.ArrowA0Sink.ParentCompartment = Me.CmpA0
        Me.ArrowA0Sink.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.ArrowA0Sink.Size = New System.Drawing.Size(78, 25)
        Me.ArrowA0Sink.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.ArrowA0Sink.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.ArrowA0Sink.TabIndex = 6
        Dim ArrowA0Sink1 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        ArrowA0Sink1.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        ArrowA0Sink1.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        ArrowA0Sink1.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        ArrowA0Sink1.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        ArrowA0Sink1.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.ArrowA0Sink.XML_Info = ArrowA0Sink1
        ' 
        ' CmpA0
        ' 
        Me.CmpA0.BackColor = System.Drawing.Color.WhiteSmoke
        Dim CmpA0111 As KinGUIIControls.CompartmentResidueData = New KinGUIIControls.CompartmentResidueData
        Dim CmpA0112 As Kinetic.Kinetic = New Kinetic.Kinetic
        Dim DFOP2 As Kinetic.DFOP = New Kinetic.DFOP
        Dim KineticParameter2 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim KineticParameter3 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim KineticParameter4 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim M02 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim FOMC2 As Kinetic.FOMC = New Kinetic.FOMC
        Dim KineticParameter5 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim KineticParameter6 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim M04 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim HS2 As Kinetic.HS = New Kinetic.HS
        Dim KineticParameter7 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim KineticParameter8 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim KineticParameter9 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim tb1 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim SFO2 As Kinetic.SFO = New Kinetic.SFO
        Dim M06 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim KineticParameter10 As Kinetic.KineticParameter = New Kinetic.KineticParameter
        Dim CompartmentXML_Info1 As KinGUIIControls.CompartmentXML_Info = New KinGUIIControls.CompartmentXML_Info
        Me.CmpA0.Comp_Metabolites = New String(-1) {}
        Me.CmpA0.Comp_Parents = New String(-1) {}
        CmpA0111.NameFromFile = ""
        CmpA0111.ResidueData = New String(-1) {}
        CmpA0111.Weights = New String(-1) {}
        Me.CmpA0.CompartmentResidueData = CmpA0111
        Me.CmpA0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmpA0.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmpA0.ForeColor = System.Drawing.Color.Gray
        DFOP2.Category = "Kinetic"
        DFOP2.Description = "Double First Order" & ChrW(13) & ChrW(10) & "Bi-exponential"
        DFOP2.DT501 = "6.931"
        DFOP2.DT502 = "69.315"
        KineticParameter2.InitialValue = "0.5"
        KineticParameter2.ParameterName = "ParameterName"
        KineticParameter2.UpperBound = "Inf"
        DFOP2.g = KineticParameter2
        KineticParameter3.InitialValue = "0.1"
        KineticParameter3.ParameterName = "ParameterName"
        KineticParameter3.UpperBound = "Inf"
        DFOP2.k1 = KineticParameter3
        KineticParameter4.InitialValue = "0.01"
        KineticParameter4.ParameterName = "ParameterName"
        KineticParameter4.UpperBound = "Inf"
        DFOP2.k2 = KineticParameter4
        M02.InitialValue = "0.1"
        M02.ParameterName = "ParameterName"
        M02.UpperBound = "Inf"
        DFOP2.M0 = M02
        DFOP2.mg = "0.5"
        DFOP2.mk1 = "0.1"
        DFOP2.mk2 = "0.01"
        DFOP2.Name = "DFOP"
        DFOP2.Used = False
        CmpA0112.DFOP = DFOP2
        KineticParameter5.InitialValue = "0.1"
        KineticParameter5.ParameterName = "ParameterName"
        KineticParameter5.UpperBound = "Inf"
        FOMC2.alpha = KineticParameter5
        KineticParameter6.InitialValue = "0.1"
        KineticParameter6.ParameterName = "ParameterName"
        KineticParameter6.UpperBound = "Inf"
        FOMC2.beta = KineticParameter6
        FOMC2.Category = "Kinetic"
        FOMC2.Description = "First Order Multi Compartment" & ChrW(13) & ChrW(10) & "Gustafson and Holden"
        M04.InitialValue = "0.1"
        M04.ParameterName = "ParameterName"
        M04.UpperBound = "Inf"
        FOMC2.M0 = M04
        FOMC2.mAlpha = "0.1"
        FOMC2.mBeta = "0.1"
        FOMC2.Name = "FOMC"
        FOMC2.Used = False
        CmpA0112.FOMC = FOMC2
        HS2.Category = "Kinetic"
        HS2.Description = "Hockey Stick"
        HS2.DT50Fast = "6.931"
        HS2.DT50Slow = "69.315"
        KineticParameter7.InitialValue = "0.1"
        KineticParameter7.ParameterName = "ParameterName"
        KineticParameter7.UpperBound = "Inf"
        HS2.kFast = KineticParameter7
        KineticParameter8.InitialValue = "0.01"
        KineticParameter8.ParameterName = "ParameterName"
        KineticParameter8.UpperBound = "Inf"
        HS2.kSlow = KineticParameter8
        KineticParameter9.InitialValue = "0.1"
        KineticParameter9.ParameterName = "ParameterName"
        KineticParameter9.UpperBound = "Inf"
        HS2.M0 = KineticParameter9
        HS2.mkFast = "0.1"
        HS2.mkSlow = "0.01"
        HS2.mtb = "3"
        HS2.Name = "HS"
        tb1.InitialValue = "3"
        tb1.ParameterName = "ParameterName"
        tb1.UpperBound = "Inf"
        HS2.tb = tb1
        HS2.Used = False
        CmpA0112.HS = HS2
        SFO2.Category = "Kinetic"
        SFO2.Description = "Single First Order"
        SFO2.DT50 = "6.931"
        SFO2.DT90 = "23.026"
        M06.InitialValue = "0.1"
        M06.ParameterName = "ParameterName"
        M06.UpperBound = "Inf"
        SFO2.M0 = M06
        SFO2.mRateConstant = "0.1"
        SFO2.Name = "SFO"
        KineticParameter10.InitialValue = "0.1"
        KineticParameter10.ParameterName = "ParameterName"
        KineticParameter10.UpperBound = "Inf"
        SFO2.RateConstant = KineticParameter10
        SFO2.Used = True
        CmpA0112.SFO = SFO2
        Me.CmpA0.Kinetic = CmpA0112
        Me.CmpA0.Location = New System.Drawing.Point(345, 40)
        Me.CmpA0.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        Me.CmpA0.Name = "CmpA0"
        Me.CmpA0.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.CmpA0.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        Me.CmpA0.Size = New System.Drawing.Size(200, 80)
        Me.CmpA0.TabIndex = 0
        Me.CmpA0.Text = "A0"
        Me.CmpA0.UseVisualStyleBackColor = False
        CompartmentXML_Info1.Comp_Metabolites = New String(-1) {}
        CompartmentXML_Info1.Comp_Parents = New String(-1) {}
        CompartmentXML_Info1.CompartmentName = ""
        CompartmentXML_Info1.CompartmentResidueData = CmpA0111
        CompartmentXML_Info1.Connected = False
        CompartmentXML_Info1.Kinetic = CmpA0112
        CompartmentXML_Info1.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        CompartmentXML_Info1.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        CompartmentXML_Info1.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        Me.CmpA0.XML_Info = CompartmentXML_Info1
        ' 
        ' KinGUIIArrow16
        ' 
        Me.KinGUIIArrow16.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow16.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow16.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow16.Location = New System.Drawing.Point(325, 268)
        Me.KinGUIIArrow16.MetaboliteCompartment = Me.SinkB1
        Me.KinGUIIArrow16.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.KinGUIIArrow16.Name = "KinGUIIArrow16"
        Me.KinGUIIArrow16.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow16.ParentCompartment = Me.CmpB1
        Me.KinGUIIArrow16.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        Me.KinGUIIArrow16.Size = New System.Drawing.Size(57, 47)
        Me.KinGUIIArrow16.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow16.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow16.TabIndex = 5
        Dim KinGUIIArrow161 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow161.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        KinGUIIArrow161.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow161.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        KinGUIIArrow161.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow161.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow16.XML_Info = KinGUIIArrow161
        ' 
        ' KinGUIIArrow28
        ' 
        Me.KinGUIIArrow28.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow28.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow28.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow28.Location = New System.Drawing.Point(640, 268)
        Me.KinGUIIArrow28.MetaboliteCompartment = Me.CmpD2
        Me.KinGUIIArrow28.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D2
        Me.KinGUIIArrow28.Name = "KinGUIIArrow28"
        Me.KinGUIIArrow28.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow28.ParentCompartment = Me.CmpC1
        Me.KinGUIIArrow28.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        Me.KinGUIIArrow28.Size = New System.Drawing.Size(113, 94)
        Me.KinGUIIArrow28.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow28.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow28.TabIndex = 5
        Dim KinGUIIArrow281 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow281.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D2
        KinGUIIArrow281.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow281.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        KinGUIIArrow281.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow281.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow28.XML_Info = KinGUIIArrow281
        ' 
        ' KinGUIIArrow6
        ' 
        Me.KinGUIIArrow6.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow6.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow6.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow6.Location = New System.Drawing.Point(178, 434)
        Me.KinGUIIArrow6.MetaboliteCompartment = Me.CmpB3
        Me.KinGUIIArrow6.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        Me.KinGUIIArrow6.Name = "KinGUIIArrow6"
        Me.KinGUIIArrow6.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow6.ParentCompartment = Me.CmpA2
        Me.KinGUIIArrow6.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A2
        Me.KinGUIIArrow6.Size = New System.Drawing.Size(109, 94)
        Me.KinGUIIArrow6.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow6.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow6.TabIndex = 5
        Dim KinGUIIArrow61 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow61.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        KinGUIIArrow61.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow61.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A2
        KinGUIIArrow61.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow61.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow6.XML_Info = KinGUIIArrow61
        ' 
        ' KinGUIIArrow15
        ' 
        Me.KinGUIIArrow15.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow15.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow15.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow15.Location = New System.Drawing.Point(410, 267)
        Me.KinGUIIArrow15.MetaboliteCompartment = Me.CmpC2
        Me.KinGUIIArrow15.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C2
        Me.KinGUIIArrow15.Name = "KinGUIIArrow15"
        Me.KinGUIIArrow15.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow15.ParentCompartment = Me.CmpB1
        Me.KinGUIIArrow15.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        Me.KinGUIIArrow15.Size = New System.Drawing.Size(110, 94)
        Me.KinGUIIArrow15.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow15.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow15.TabIndex = 5
        Dim KinGUIIArrow151 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow151.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C2
        KinGUIIArrow151.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow151.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        KinGUIIArrow151.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow151.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow15.XML_Info = KinGUIIArrow151
        ' 
        ' KinGUIIArrow10
        ' 
        Me.KinGUIIArrow10.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow10.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow10.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow10.Location = New System.Drawing.Point(92, 269)
        Me.KinGUIIArrow10.MetaboliteCompartment = Me.SinkA1
        Me.KinGUIIArrow10.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.KinGUIIArrow10.Name = "KinGUIIArrow10"
        Me.KinGUIIArrow10.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow10.ParentCompartment = Me.CmpA1
        Me.KinGUIIArrow10.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        Me.KinGUIIArrow10.Size = New System.Drawing.Size(57, 47)
        Me.KinGUIIArrow10.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow10.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow10.TabIndex = 5
        Dim KinGUIIArrow101 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow101.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        KinGUIIArrow101.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow101.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        KinGUIIArrow101.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow101.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow10.XML_Info = KinGUIIArrow101
        ' 
        ' KinGUIIArrow11
        ' 
        Me.KinGUIIArrow11.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow11.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow11.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow11.Location = New System.Drawing.Point(178, 268)
        Me.KinGUIIArrow11.MetaboliteCompartment = Me.CmpB2
        Me.KinGUIIArrow11.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        Me.KinGUIIArrow11.Name = "KinGUIIArrow11"
        Me.KinGUIIArrow11.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow11.ParentCompartment = Me.CmpA1
        Me.KinGUIIArrow11.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        Me.KinGUIIArrow11.Size = New System.Drawing.Size(109, 94)
        Me.KinGUIIArrow11.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow11.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow11.TabIndex = 5
        Dim KinGUIIArrow111 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow111.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        KinGUIIArrow111.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow111.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        KinGUIIArrow111.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow111.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow11.XML_Info = KinGUIIArrow111
        ' 
        ' KinGUIIArrow4
        ' 
        Me.KinGUIIArrow4.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow4.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow4.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow4.Location = New System.Drawing.Point(448, 126)
        Me.KinGUIIArrow4.MetaboliteCompartment = Me.CmpC1
        Me.KinGUIIArrow4.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        Me.KinGUIIArrow4.Name = "KinGUIIArrow4"
        Me.KinGUIIArrow4.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow4.ParentCompartment = Me.CmpA0
        Me.KinGUIIArrow4.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.KinGUIIArrow4.Size = New System.Drawing.Size(97, 71)
        Me.KinGUIIArrow4.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow4.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow4.TabIndex = 5
        Dim KinGUIIArrow41 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow41.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        KinGUIIArrow41.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow41.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        KinGUIIArrow41.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow41.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow4.XML_Info = KinGUIIArrow41
        ' 
        ' KinGUIIArrow3
        ' 
        Me.KinGUIIArrow3.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow3.Direction = KinGUIIControls.Arrow.eArrowDirection.UpRight_to_DownLeft
        Me.KinGUIIArrow3.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow3.Location = New System.Drawing.Point(345, 126)
        Me.KinGUIIArrow3.MetaboliteCompartment = Me.CmpB1
        Me.KinGUIIArrow3.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        Me.KinGUIIArrow3.Name = "KinGUIIArrow3"
        Me.KinGUIIArrow3.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpRight_to_DownLeft
        Me.KinGUIIArrow3.ParentCompartment = Me.CmpA0
        Me.KinGUIIArrow3.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.KinGUIIArrow3.Size = New System.Drawing.Size(97, 71)
        Me.KinGUIIArrow3.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow3.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow3.TabIndex = 5
        Dim KinGUIIArrow31 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow31.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        KinGUIIArrow31.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpRight_to_DownLeft
        KinGUIIArrow31.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        KinGUIIArrow31.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow31.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow3.XML_Info = KinGUIIArrow31
        ' 
        ' KinGUIIArrow27
        ' 
        Me.KinGUIIArrow27.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow27.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow27.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow27.Location = New System.Drawing.Point(649, 534)
        Me.KinGUIIArrow27.MetaboliteCompartment = Me.CmpD3
        Me.KinGUIIArrow27.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D3
        Me.KinGUIIArrow27.Name = "KinGUIIArrow27"
        Me.KinGUIIArrow27.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow27.ParentCompartment = Me.CmpC3
        Me.KinGUIIArrow27.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        Me.KinGUIIArrow27.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow27.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow27.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow27.TabIndex = 4
        Dim KinGUIIArrow271 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow271.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D3
        KinGUIIArrow271.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow271.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        KinGUIIArrow271.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow271.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow27.XML_Info = KinGUIIArrow271
        ' 
        ' KinGUIIArrow8
        ' 
        Me.KinGUIIArrow8.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow8.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow8.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow8.Location = New System.Drawing.Point(649, 202)
        Me.KinGUIIArrow8.MetaboliteCompartment = Me.CmpD1
        Me.KinGUIIArrow8.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D1
        Me.KinGUIIArrow8.Name = "KinGUIIArrow8"
        Me.KinGUIIArrow8.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow8.ParentCompartment = Me.CmpC1
        Me.KinGUIIArrow8.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        Me.KinGUIIArrow8.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow8.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow8.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow8.TabIndex = 4
        Dim KinGUIIArrow81 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow81.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D1
        KinGUIIArrow81.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow81.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        KinGUIIArrow81.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow81.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow8.XML_Info = KinGUIIArrow81
        ' 
        ' KinGUIIArrow26
        ' 
        Me.KinGUIIArrow26.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow26.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow26.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow26.Location = New System.Drawing.Point(649, 369)
        Me.KinGUIIArrow26.MetaboliteCompartment = Me.CmpD2
        Me.KinGUIIArrow26.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D2
        Me.KinGUIIArrow26.Name = "KinGUIIArrow26"
        Me.KinGUIIArrow26.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow26.ParentCompartment = Me.CmpC2
        Me.KinGUIIArrow26.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C2
        Me.KinGUIIArrow26.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow26.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow26.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow26.TabIndex = 4
        Dim KinGUIIArrow261 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow261.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D2
        KinGUIIArrow261.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow261.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C2
        KinGUIIArrow261.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow261.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow26.XML_Info = KinGUIIArrow261
        ' 
        ' KinGUIIArrow25
        ' 
        Me.KinGUIIArrow25.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow25.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow25.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow25.Location = New System.Drawing.Point(416, 533)
        Me.KinGUIIArrow25.MetaboliteCompartment = Me.CmpC3
        Me.KinGUIIArrow25.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        Me.KinGUIIArrow25.Name = "KinGUIIArrow25"
        Me.KinGUIIArrow25.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow25.ParentCompartment = Me.CmpB3
        Me.KinGUIIArrow25.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        Me.KinGUIIArrow25.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow25.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow25.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow25.TabIndex = 4
        Dim KinGUIIArrow251 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow251.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        KinGUIIArrow251.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow251.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        KinGUIIArrow251.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow251.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow25.XML_Info = KinGUIIArrow251
        ' 
        ' KinGUIIArrow24
        ' 
        Me.KinGUIIArrow24.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow24.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow24.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow24.Location = New System.Drawing.Point(416, 368)
        Me.KinGUIIArrow24.MetaboliteCompartment = Me.CmpC2
        Me.KinGUIIArrow24.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C2
        Me.KinGUIIArrow24.Name = "KinGUIIArrow24"
        Me.KinGUIIArrow24.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow24.ParentCompartment = Me.CmpB2
        Me.KinGUIIArrow24.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        Me.KinGUIIArrow24.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow24.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow24.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow24.TabIndex = 4
        Dim KinGUIIArrow241 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow241.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C2
        KinGUIIArrow241.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow241.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        KinGUIIArrow241.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow241.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow24.XML_Info = KinGUIIArrow241
        ' 
        ' KinGUIIArrow7
        ' 
        Me.KinGUIIArrow7.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow7.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow7.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow7.Location = New System.Drawing.Point(419, 203)
        Me.KinGUIIArrow7.MetaboliteCompartment = Me.CmpC1
        Me.KinGUIIArrow7.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        Me.KinGUIIArrow7.Name = "KinGUIIArrow7"
        Me.KinGUIIArrow7.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow7.ParentCompartment = Me.CmpB1
        Me.KinGUIIArrow7.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        Me.KinGUIIArrow7.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow7.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow7.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow7.TabIndex = 4
        Dim KinGUIIArrow71 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow71.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.C1
        KinGUIIArrow71.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow71.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        KinGUIIArrow71.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow71.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow7.XML_Info = KinGUIIArrow71
        ' 
        ' KinGUIIArrow23
        ' 
        Me.KinGUIIArrow23.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow23.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow23.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow23.Location = New System.Drawing.Point(183, 533)
        Me.KinGUIIArrow23.MetaboliteCompartment = Me.CmpB3
        Me.KinGUIIArrow23.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        Me.KinGUIIArrow23.Name = "KinGUIIArrow23"
        Me.KinGUIIArrow23.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow23.ParentCompartment = Me.CmpA3
        Me.KinGUIIArrow23.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A3
        Me.KinGUIIArrow23.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow23.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow23.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow23.TabIndex = 4
        Dim KinGUIIArrow231 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow231.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        KinGUIIArrow231.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow231.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A3
        KinGUIIArrow231.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow231.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow23.XML_Info = KinGUIIArrow231
        ' 
        ' KinGUIIArrow22
        ' 
        Me.KinGUIIArrow22.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow22.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow22.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow22.Location = New System.Drawing.Point(183, 369)
        Me.KinGUIIArrow22.MetaboliteCompartment = Me.CmpB2
        Me.KinGUIIArrow22.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        Me.KinGUIIArrow22.Name = "KinGUIIArrow22"
        Me.KinGUIIArrow22.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow22.ParentCompartment = Me.CmpA2
        Me.KinGUIIArrow22.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A2
        Me.KinGUIIArrow22.Size = New System.Drawing.Size(61, 60)
        Me.KinGUIIArrow22.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow22.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow22.TabIndex = 4
        Dim KinGUIIArrow221 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow221.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B2
        KinGUIIArrow221.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow221.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A2
        KinGUIIArrow221.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow221.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow22.XML_Info = KinGUIIArrow221
        ' 
        ' KinGUIIArrow2
        ' 
        Me.KinGUIIArrow2.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow2.Direction = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow2.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow2.Location = New System.Drawing.Point(183, 203)
        Me.KinGUIIArrow2.MetaboliteCompartment = Me.CmpB1
        Me.KinGUIIArrow2.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        Me.KinGUIIArrow2.Name = "KinGUIIArrow2"
        Me.KinGUIIArrow2.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        Me.KinGUIIArrow2.ParentCompartment = Me.CmpA1
        Me.KinGUIIArrow2.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        Me.KinGUIIArrow2.Size = New System.Drawing.Size(63, 60)
        Me.KinGUIIArrow2.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow2.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow2.TabIndex = 4
        Dim KinGUIIArrow21 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow21.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.B1
        KinGUIIArrow21.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.MidLeft_to_MidRight
        KinGUIIArrow21.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        KinGUIIArrow21.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow21.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow2.XML_Info = KinGUIIArrow21
        ' 
        ' KinGUIIArrow5
        ' 
        Me.KinGUIIArrow5.ArrowColor = System.Drawing.Color.Gray
        Me.KinGUIIArrow5.Direction = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow5.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.KinGUIIArrow5.Location = New System.Drawing.Point(551, 93)
        Me.KinGUIIArrow5.MetaboliteCompartment = Me.CmpD1
        Me.KinGUIIArrow5.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D1
        Me.KinGUIIArrow5.Name = "KinGUIIArrow5"
        Me.KinGUIIArrow5.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        Me.KinGUIIArrow5.ParentCompartment = Me.CmpA0
        Me.KinGUIIArrow5.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.KinGUIIArrow5.Size = New System.Drawing.Size(242, 104)
        Me.KinGUIIArrow5.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.KinGUIIArrow5.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow5.TabIndex = 3
        Dim KinGUIIArrow51 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        KinGUIIArrow51.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.D1
        KinGUIIArrow51.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpLeft_to_DownRight
        KinGUIIArrow51.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        KinGUIIArrow51.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        KinGUIIArrow51.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.KinGUIIArrow5.XML_Info = KinGUIIArrow51
        ' 
        ' ArrowA0A1
        ' 
        Me.ArrowA0A1.ArrowColor = System.Drawing.Color.Gray
        Me.ArrowA0A1.Direction = KinGUIIControls.Arrow.eArrowDirection.UpRight_to_DownLeft
        Me.ArrowA0A1.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Me.ArrowA0A1.Location = New System.Drawing.Point(108, 93)
        Me.ArrowA0A1.MetaboliteCompartment = Me.CmpA1
        Me.ArrowA0A1.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        Me.ArrowA0A1.Name = "ArrowA0A1"
        Me.ArrowA0A1.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpRight_to_DownLeft
        Me.ArrowA0A1.ParentCompartment = Me.CmpA0
        Me.ArrowA0A1.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.ArrowA0A1.Size = New System.Drawing.Size(231, 104)
        Me.ArrowA0A1.StartCap = System.Drawing.Drawing2D.LineCap.Flat
        Me.ArrowA0A1.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.ArrowA0A1.TabIndex = 3
        Dim ArrowA0A11 As KinGUIIControls.ArrowXML_Info = New KinGUIIControls.ArrowXML_Info
        ArrowA0A11.MetabolitePosition = KinGUIIControls.KinGUIIControls.ePosition.A1
        ArrowA0A11.Par2MetDirection = KinGUIIControls.Arrow.eArrowDirection.UpRight_to_DownLeft
        ArrowA0A11.ParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        ArrowA0A11.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.NotDefined
        ArrowA0A11.State = KinGUIIControls.KinGUIIArrow.eState.NotConnected
        Me.ArrowA0A1.XML_Info = ArrowA0A11
        ' 
        ' tsmiShowchangelog
        ' 
        Me.tsmiShowchangelog.Name = "tsmiShowchangelog"
        Me.tsmiShowchangelog.Size = New System.Drawing.Size(236, 22)
        Me.tsmiShowchangelog.Text = "Show &changelog"
        Me.tsmiShowchangelog.Visible = False
        ' 
        ' frmPathWay
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 721)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.SinkA0)
        Me.Controls.Add(Me.SinkD3)
        Me.Controls.Add(Me.SinkC3)
        Me.Controls.Add(Me.SinkB3)
        Me.Controls.Add(Me.SinkA3)
        Me.Controls.Add(Me.SinkD2)
        Me.Controls.Add(Me.SinkC2)
        Me.Controls.Add(Me.SinkB2)
        Me.Controls.Add(Me.SinkA2)
        Me.Controls.Add(Me.SinkD1)
        Me.Controls.Add(Me.SinkC1)
        Me.Controls.Add(Me.SinkB1)
        Me.Controls.Add(Me.SinkA1)
        Me.Controls.Add(Me.KinGUIIArrow39)
        Me.Controls.Add(Me.KinGUIIArrow34)
        Me.Controls.Add(Me.KinGUIIArrow21)
        Me.Controls.Add(Me.KinGUIIArrow13)
        Me.Controls.Add(Me.KinGUIIArrow38)
        Me.Controls.Add(Me.KinGUIIArrow33)
        Me.Controls.Add(Me.KinGUIIArrow37)
        Me.Controls.Add(Me.KinGUIIArrow32)
        Me.Controls.Add(Me.KinGUIIArrow20)
        Me.Controls.Add(Me.KinGUIIArrow19)
        Me.Controls.Add(Me.KinGUIIArrow36)
        Me.Controls.Add(Me.KinGUIIArrow31)
        Me.Controls.Add(Me.KinGUIIArrow9)
        Me.Controls.Add(Me.KinGUIIArrow18)
        Me.Controls.Add(Me.KinGUIIArrow14)
        Me.Controls.Add(Me.KinGUIIArrow30)
        Me.Controls.Add(Me.KinGUIIArrow12)
        Me.Controls.Add(Me.KinGUIIArrow17)
        Me.Controls.Add(Me.KinGUIIArrow35)
        Me.Controls.Add(Me.KinGUIIArrow29)
        Me.Controls.Add(Me.ArrowA0Sink)
        Me.Controls.Add(Me.KinGUIIArrow16)
        Me.Controls.Add(Me.KinGUIIArrow28)
        Me.Controls.Add(Me.KinGUIIArrow6)
        Me.Controls.Add(Me.KinGUIIArrow15)
        Me.Controls.Add(Me.KinGUIIArrow10)
        Me.Controls.Add(Me.KinGUIIArrow11)
        Me.Controls.Add(Me.KinGUIIArrow4)
        Me.Controls.Add(Me.KinGUIIArrow3)
        Me.Controls.Add(Me.KinGUIIArrow27)
        Me.Controls.Add(Me.KinGUIIArrow8)
        Me.Controls.Add(Me.KinGUIIArrow26)
        Me.Controls.Add(Me.KinGUIIArrow25)
        Me.Controls.Add(Me.KinGUIIArrow24)
        Me.Controls.Add(Me.KinGUIIArrow7)
        Me.Controls.Add(Me.KinGUIIArrow23)
        Me.Controls.Add(Me.KinGUIIArrow22)
        Me.Controls.Add(Me.KinGUIIArrow2)
        Me.Controls.Add(Me.KinGUIIArrow5)
        Me.Controls.Add(Me.ArrowA0A1)
        Me.Controls.Add(Me.CmpD3)
        Me.Controls.Add(Me.CmpC3)
        Me.Controls.Add(Me.CmpD1)
        Me.Controls.Add(Me.CmpB3)
        Me.Controls.Add(Me.CmpC1)
        Me.Controls.Add(Me.CmpD2)
        Me.Controls.Add(Me.CmpC2)
        Me.Controls.Add(Me.CmpA3)
        Me.Controls.Add(Me.CmpB2)
        Me.Controls.Add(Me.CmpB1)
        Me.Controls.Add(Me.CmpA2)
        Me.Controls.Add(Me.CmpA1)
        Me.Controls.Add(Me.CmpA0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MaximizeBox = False
        Me.Name = "frmPathWay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPathWay"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
