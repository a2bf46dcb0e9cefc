Partial Class frmModelProperties
    Inherits System.Windows.Forms.Form

    Friend WithEvents cbxModelSelection As System.Windows.Forms.ComboBox
    Friend WithEvents lblEquation As System.Windows.Forms.Label
    Friend WithEvents grbKinParAndStateVar As System.Windows.Forms.GroupBox
    Friend WithEvents txtKinPar03UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtKinPar02UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtKinPar01UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtKinPar03LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents txtKinPar02LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents txtKinPar01LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFixed As System.Windows.Forms.Label
    Friend WithEvents grbMetFF As System.Windows.Forms.GroupBox
    Friend WithEvents txtMetFF04UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF03UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF02UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF01UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF04LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF03LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF02LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF01LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents ckbMetFF04Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMetFF03Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMetFF02Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMetFF01Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMetFF05UpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtMetFF05LowerBound As System.Windows.Forms.TextBox
    Friend WithEvents ckbMetFF05Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents zedGraph As ZedGraph.ZedGraphControl
    Friend WithEvents ckbUsed As System.Windows.Forms.CheckBox
    Friend WithEvents cbxSink As System.Windows.Forms.CheckBox
    Friend WithEvents PgridKinetic As PropertyGridEx.PropertyGridEx
    Friend WithEvents nudKinPar01InitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKinPar03InitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKinPar02InitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMetFF05InitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMetFF04InitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMetFF03InitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMetFF02InitialValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMetFF01InitialValue As System.Windows.Forms.NumericUpDown

End Class
