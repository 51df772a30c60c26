' Stand-in for Bestcode MathParser (see README).
