' Stand-in for DevExpress (see README): the types the suite uses, built on Mono's Windows Forms.
