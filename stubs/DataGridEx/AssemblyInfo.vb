' Stand-in for ECsoft DataGridEx (see README).
