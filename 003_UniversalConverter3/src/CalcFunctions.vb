Public NotInheritable Class CalcFunctions
#Region "Functions"
  ' Trig Functions:
  ' Sin - return the sine of the specified angle (double)
  Public Function Sin(angle As Double) As Double
    Return Math.Sin(angle)
  End Function

  ' Cos - return the cosine of the specified angle (double)
  Public Function Cos(angle As Double) As Double
    Return Math.Cos(angle)
  End Function

  ' Tan - return the tangent of the specified angle (double)
  Public Function Tan(angle As Double) As Double
    Return Math.Tan(angle)
  End Function

  ' Atan - return the arc tangent of the specified value (double)
  Public Function Atan(angle As Double) As Double
    Return Math.Atan(angle)
  End Function

  ' Cosh - return the hyperbolic cosine of the specified angle (double)
  Public Function Cosh(angle As Double) As Double
    Return Math.Cosh(angle)
  End Function

  ' Exp and Logs:
  ' e - returns the mathematical constant e (double)
  Public Function EulerNumber() As Double
    Return Math.E
  End Function

  ' exp - returns e to the power of x (double)
  Public Function Exp(x As Double) As Double
    Return Math.Exp(x)
  End Function

  ' floor - returns the largest integer less than or equal to the specified value (double)
  Public Function floor(x As Double) As Double
    Return Math.Floor(x)
  End Function

  Public Function remainder(x As Double, y As Double) As Double
    Return Math.IEEERemainder(x, y)
  End Function

  ' log - returns the natural logarithm of the specified value (double)
  Public Function Log(x As Double) As Double
    Return Math.Log(x)
  End Function

  ' max - returns the greater of two double-precision floating-point values
  Public Function Max(x As Double, y As Double) As Double
    Return Math.Max(x, y)
  End Function

  ' min - determines the lesser of two values of the specified type for the users.
  Public Function Min(x As Double, y As Double) As Double
    Return Math.Min(x, y)
  End Function

  ' pow - is used by the users to instruct the application to calculate value that indicates x raised to the power of y
  Public Function Pow(x As Double, y As Double) As Double
    Return Math.Pow(x, y)
  End Function

  ' power - is used by the users to instruct the application to calculate value that indicates x raised to the power of y
  Public Function power(x As Double, y As Double) As Double
    Return Math.Pow(x, y)
  End Function

  ' sqrt - is used by the users to instruct the application to calculate the square root of x
  Public Function Sqrt(x As Double) As Double
    Return Math.Sqrt(x)
  End Function

  ' sqrt - is used by the users to instruct the application to calculate the square root of x
  Public Function squareroot(x As Double) As Double
    Return Math.Sqrt(x)
  End Function

  ' sinh - returns a double-precision floating point value that represents the hyperbolic sine of the specified angle.
  Public Function Sinh(angle As Double) As Double
    Return Math.Sinh(angle)
  End Function

  ' tanh - returns a double-precision floating point value that represents the hyperbolic tangent of the specified angle.
  Public Function Tanh(angle As Double) As Double
    Return Math.Tanh(angle)
  End Function

  ' truncate - is used by the users to instruct the application to calculate the truncation of x.
  Public Function truncate(x As Double) As Double
    Return Math.Truncate(x)
  End Function
#End Region

#Region "Extras"
  ' Rnd: Returns an integer between 0 and 100
  Public Function RollPercent() As Integer
    Randomize()
    Return CInt(Rnd() * 100)
  End Function

  ' Random: Returns an integer between 0 and 100
  Public Function random() As Integer
    Randomize()
    Return CInt(Rnd() * 100)
  End Function

  '  Len - is used to find the length of the string 
  Public Function Length(str As String) As Double
    Return Len(str)
  End Function

  ' ifn - is used to select one of two objects based on the value of the conditional expression, which is type Boolean.
  Public Function IfNumber(fstmt As Boolean, a As Double, b As Double) As Double
    Return If(fstmt, a, b)
  End Function

  ' int - returns the integer part of the value.
  Public Function IntPart(x As Double) As Double
    Return Int(x)
  End Function

  ' round - Returns n rounded to e places
  Public Function round(n As Double, e As Double) As Double
    Return Math.Round(n, CInt(e), MidpointRounding.AwayFromZero)
  End Function
#End Region

#Region "Constants"
  ' pi - returns double and is used to represent the ratio of the circumference of a circle to its diameter, the value of 3.14159265358979323846
  Public Function Pi() As Double
    Return Math.PI
  End Function
#End Region
End Class
